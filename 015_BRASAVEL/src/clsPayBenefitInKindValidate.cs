/*
 * Validates benefit-in-kind rows by looking only at the message list it is given, not at the row
 * itself.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPayBenefitInKindValidate
    {
        #region Validation Methods
        public bool ValidatePayBenefitInKind(dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool isSuccess = true;

            try
            {
                // The check fails when the caller's list already holds a message. For example, one
                // earlier message gives false and an empty list gives true. A null list throws,
                // and the exception is rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    isSuccess = false;
                }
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
