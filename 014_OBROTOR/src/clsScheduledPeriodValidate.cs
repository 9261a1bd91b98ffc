/*
 * Validation step for a scheduled period row: its try block holds no checks, so the method returns
 * true and adds nothing to rlsBLLMessage, and any exception would reach the caller.
 */
using QUAVOLIX.Datasets.Standard;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsScheduledPeriodValidate
    {
        public bool ValidateScheduledPeriod(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
