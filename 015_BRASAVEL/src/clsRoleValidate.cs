/*
 * Validates role rows by looking only at whether the caller's message list already holds entries;
 * the row is not inspected.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsRoleValidate
    {
        #region Validation Methods

        public bool ValidateRole(dstRole.tblRoleRow vdrRole, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool isSuccess = true;

            try
            {
                // Any message already in the list makes the result false; for example, a list of
                // two gives false and an empty list gives true. A null list raises an exception,
                // which is rethrown.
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
