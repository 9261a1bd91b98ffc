/*
 * Validation step for an audit data row: ValidateAudit takes the row and the caller's message list
 * by ref and returns a pass or fail flag. No checks run, so it returns true and leaves the list
 * unchanged, and exceptions are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsAuditValidate
    {
        public bool ValidateAudit(QUAVOLIX.Datasets.Standard.dstAudit.tblAuditRow
            vdrAudit, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //------------------------------------------------------------------
            // Validate the contents of the audit datarow.
            //
            // Returns true if validation passes.
            //------------------------------------------------------------------

            bool blnReturn = true;

            try
            {

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
