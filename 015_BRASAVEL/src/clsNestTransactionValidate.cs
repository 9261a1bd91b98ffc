/*
 * Takes a nest transaction row and a message list but inspects neither. No message is added, and
 * the method returns true whatever row it is given, so the outcome of any combined validation is
 * decided by the other checks.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Nest transaction validation rules
    /// </summary>
    public class clsNestTransactionValidate
    {
        /// <summary>
        /// Validate nest transaction
        /// </summary>
        /// <param name="vdrNestTransaction"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidateNestTransaction(DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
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
