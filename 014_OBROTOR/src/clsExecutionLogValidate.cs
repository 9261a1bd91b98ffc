/*
 * Judges an execution-log row by the message list alone, never reading the row's fields.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsExecutionLogValidate
    {

        public bool ValidateExecutionLog(DORVAVO.Datasets.Standard.dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolReturn = true;

            try
            {
                // Any entry already in the list, even one from an earlier step, makes the result
                // false: one entry gives false, an empty list gives true.
                if (rlsBLLMessage.Count > 0)
                {
                    bolReturn = false;
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }
    }
}
