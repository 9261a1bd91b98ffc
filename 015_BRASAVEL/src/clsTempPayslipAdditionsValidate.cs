/*
 * Validator for temporary payslip-addition rows, with the row-plus-message-list signature that the
 * other validators use.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempPayslipAdditionsValidate
    {
        #region Validation Methods
        /// <summary>
        /// The row is not examined, so every input passes with a true result and rlsBLLMessage is
        /// left as it was.
        /// </summary>
        public bool ValidateTempPayslipAdditions(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref List<clsBLLMessage> rlsBLLMessage)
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
