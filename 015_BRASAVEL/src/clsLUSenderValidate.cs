/*
 * Validator for sender lookup rows, taking the row plus the caller's message list and returning a
 * pass flag.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsLUSenderValidate
    {
        #region Validation Methods
        /// <summary>
        /// The row is accepted without inspection: no message is added and the result is true for
        /// any input.
        /// </summary>
        public bool ValidateLUSender(dstLUSender.tblLUSenderRow vdrLUSender, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool isSuccess = true;

            try
            {
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }
        #endregion
    }
}
