/*
 * LUBACS file-format row validator, taking a row and a message list and reporting whether the row
 * passes.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsLUBACSFileFormatValidate
    {
        #region Validation Methods
        /// <summary>
        /// The try block does nothing, so isSuccess keeps its starting true and the caller's
        /// message list is left unchanged.
        /// </summary>
        public bool ValidateLUBACSFileFormat(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref List<clsBLLMessage> rlsBLLMessage)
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
