/*
 * Validation hook for a notification update row that always approves it. The try block is empty,
 * so nothing is added to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsNotificationUpdateValidate
    {
        public bool ValidateNotificationUpdate(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Never changes on the normal path, so any caller that gates a write on this result
            // proceeds. The catch blocks only rethrow.
            bool blnReturn = true;
            try
            {
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }
    }
}
