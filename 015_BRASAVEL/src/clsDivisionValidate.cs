/*
 * Division row validator, taking the row and the caller's message list and reporting pass or fail
 * as a bool.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsDivisionValidate
    {
        #region Validation Methods
        /// <summary>
        /// The try block is empty, so every division row passes: the method returns true and leaves
        /// rlsBLLMessage unchanged.
        /// </summary>
        public bool ValidateDivision(dstDivision.tblDivisionRow vdrDivision, ref List<clsBLLMessage> rlsBLLMessage)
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
