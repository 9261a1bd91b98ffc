/*
 * Validates a pay row for callers that share a message list by reference. It returns true and adds
 * no messages, and any exception is rethrown rather than turned into a false result.
 */
using System.Collections.Generic;

namespace OBROTOR
{

    public class clsPayValidate
    {
        public bool ValidatePay(
        QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay,
        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

    }
}
