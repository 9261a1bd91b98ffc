/*
 * Returns false when the caller's message list already holds any entry and true when it is empty.
 * The email message row is passed in but never read, so the result depends only on messages
 * gathered before this call. A null list throws, and the exception is rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Database email message validation rules
    /// </summary>
    public class clsDatabaseEmailMessageValidate
    {
        /// <summary>
        /// Validate database email message
        /// </summary>
        /// <param name="vdrDatabaseEmailMessage"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidateDatabaseEmailMessage(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                // The list is read and never changed, so the caller's messages come back as they
                // went in.
                if (rlsBLLMessage.Count > 0)
                {
                    blnResult = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }
    }
}
