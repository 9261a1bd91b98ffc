/*
 * Validator for end-of-year pay rows, in the bool-plus-message-list form that the other validators
 * share.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsEndOfYearPayAEOValidate
    {
        #region Validation Methods
        /// <summary>
        /// No check is made on the row, so the method returns true for any input and appends no
        /// message.
        /// </summary>
        public bool ValidateEndOfYearPayAEO(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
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
