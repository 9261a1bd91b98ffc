/*
 * Supplies the validation step for NestTransaction rows. ValidateNestTransaction takes one typed
 * row plus the caller's message list by reference, leaves the list unchanged and returns true,
 * while its catch blocks rethrow any exception to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QPAYE1617;
using QUAVOLIX.Datasets;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsNestTransactionValidate
    {
        public bool ValidateNestTransaction(QUAVOLIX.Datasets.Standard.dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }
    }
}
