/*
 * Validates a location row for the caller, reporting through the message list passed by reference;
 * with an empty try block it returns true for every row and never touches the list.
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
    public class clsLocationValidate
    {
        public bool ValidateLocation(dstLocation.tblLocationRow vdrLocation, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturnValue = true;

            // Call validators
            try
            {
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                // Any other exception is likewise rethrown rather than reported as a message.
                blnReturnValue = false;
                throw ExceptionError;
            }

            // Return record status
            return blnReturnValue;

        }


    }
}
