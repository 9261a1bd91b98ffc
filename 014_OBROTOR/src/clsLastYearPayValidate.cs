/*
 * Validation hook for a single LastYearPay row. The try block is empty, so every row passes and
 * the message list is left as it was.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsLastYearPayValidate
    {
        #region ValidationCapabilityDID - Validate LastYearPay

        /// <summary>
        /// Returns true for any row given. Exceptions are rethrown to the caller instead of
        /// producing a false result.
        /// </summary>
        public bool ValidateLastYearPay(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {

            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion ValidationCapabilityDID - Validate LastYearPay
    }

}
