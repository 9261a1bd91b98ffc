/*
 * Validates a credential DB row only through the shared message list. vdrCredentialDB is never
 * read, so the outcome depends entirely on what earlier checks left in rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCredentialDBValidate
    {

        public Boolean ValidateCredentialDB(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;

            try
            {

                // A Count of 1 or more turns the result false, and 0 keeps it true; if
                // rlsBLLMessage is null, the exception from Count is rethrown to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRecordStatus = false;
                }
            }
            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }
    }
}
