using System;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Email message validation rules (tblEmailMessage), as for the company and database email
    /// messages.
    /// </summary>
    public class clsEmailMessageValidate
    {
        /// <summary>
        /// Validate email message
        /// </summary>
        /// <param name="vdrEmailMessage"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidateEmailMessage(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Adds no messages of its own.
            bool blnResult = true;

            try
            {
                // Fails whenever the shared list already holds messages from earlier validation.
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
