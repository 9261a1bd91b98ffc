/*
 * P46 expat declaration row validator, in the shared form of a row and a message list in, and a
 * bool out.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsP46ExPatDeclarationValidate
    {
        #region Validation Methods
        /// <summary>
        /// The try block holds no checks, so every declaration row is reported as valid and
        /// rlsBLLMessage receives nothing.
        /// </summary>
        public bool ValidateP46ExPatDeclaration(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref List<clsBLLMessage> rlsBLLMessage)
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
