/*
 * Validation step for a customer row. The try block holds no checks, so ValidateCustomer returns
 * true for any row and leaves the message list as passed in.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Class to validate Customer business entity
    /// </summary>
    public class clsCustomerValidate
    {
        /// <summary>
        /// The row is not read. Exceptions raised inside the try block would be rethrown to the
        /// caller rather than returned as false.
        /// </summary>
        public bool ValidateCustomer(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionSucceeded = true;

            try
            {               

            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }
    }
}
