/*
 * Validation step for one EOYValidation dataset row. The method takes the row and the caller's
 * message list by reference, but its try block holds no checks, so it returns true and adds no
 * messages.
 */
using QUAVOLIX.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsEOYValidationValidate
    {
        // validateEOYValidation
        public bool ValidateEOYValidation(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
                ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts as the answer for a valid row, and nothing in the try changes it.
            bool validateEOYValidation = true;
            try
            {
                // Recommended that you do not set/change values in ValidateEOYValidation());
            }
            catch (SqlException sqlEx)
            {
                validateEOYValidation = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                validateEOYValidation = false;
                throw ex;
            }

            return validateEOYValidation;
        } // end bool ValidateEOYValidation
    }  // end class
} // end namespace
