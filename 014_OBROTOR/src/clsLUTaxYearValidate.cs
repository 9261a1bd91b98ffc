/*
 * Validates a LUTaxYear row with the same contract as the regular charge validator: true lets a
 * write go ahead, and false means messages were added; the try block holds no checks, so it
 * returns true.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using System.Xml.Serialization;
using System.Collections.Generic;
using Newtonsoft.Json;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsLUTaxYearValidate
    {
        public bool ValidateLUTaxYear(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturnValue = true;

            // Call validators
            try
            {
            }
            catch (SqlException SQLExceptionError)
            {
                // A SqlException goes on to the caller as an exception, not as a false result.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }

            // Return record status
            return blnReturnValue;

        }


    }
}
