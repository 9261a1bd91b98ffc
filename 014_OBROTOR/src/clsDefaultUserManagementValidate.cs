/*
 * Validation step for a default user management row. The try block holds no checks, so
 * ValidateDefaultUserManagement returns true for any row and adds no messages.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Class to validate DefaultUserManagement business entity
    /// </summary>
    public class clsDefaultUserManagementValidate
    {
        /// <summary>
        /// The row is not read. Exceptions raised inside the try block would be rethrown to the
        /// caller rather than returned as false.
        /// </summary>
        public bool ValidateDefaultUserManagement(QUAVOLIX.Datasets.Standard.dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref List<clsBLLMessage> rlsBLLMessage)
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
