/*
 * Validation hook for a pay history row that always approves it. The try block is empty and adds
 * nothing to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPayHistoryValidate
    {
        public bool ValidatePayHistory(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Stays true on every normal call, so writes that check it go ahead. The catch blocks
            // only rethrow.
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
