using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
    /// <summary>
    /// ValidatePay class is created to validate all datarows from the table tblPay.
    /// </summary>
    public class clsPayValidate
    {
        /// <summary>
        /// No rule is applied to the pay row, so the result is always true and no message is added
        /// to rlsBLLMessage.
        /// </summary>
        public bool ValidatePay(dstPay.tblPayRow vdrPay, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }

            catch (SqlException Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            catch (Exception Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            return blnSuccess;
        }
    } // end of class clsPayValidate
} // end of namespace BRASAVEL
