/*
 * Validates a LUNICode row for the caller, who supplies the message list by reference; no checks
 * run inside the try, so the result is true for every row and no message is added.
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
    public class clsLUNICodeValidate
    {
        public bool ValidateLUNICode(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturnValue = true;

            // Call validators
            try
            {
            }
            catch (SqlException SQLExceptionError)
            {
                // Exceptions are rethrown to the caller, not turned into false.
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
