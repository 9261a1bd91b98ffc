using System.Collections.Generic;
using System.Data.SqlClient;
using System;

/// <summary>
/// Business Logic Layer for validation of the EmployeeAEO of table class 
/// </summary>
namespace OBROTOR
{
    /// <summary>
    /// Validation hook for EmployeeAEO rows. There are no rules yet, so every row is accepted.
    /// </summary>
    public class clsEmployeeAEOValidate
    {
        /// <summary>
        ///  Validates the given EmployeeAEO row
        /// </summary>
        /// <param name="vdrEmployeeAEO">An EmployeeAEO object that needs validating</param>
        /// <param name="rlsBLLMessage">A List of Business Logic Layer messages validation failures or general information</param>
        /// <returns>Boolean flag reflecting success</returns>
        public bool ValidateEmployeeAEO( QUAVOLIX.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            try
            {
                // This is always true, and the message list is left unchanged.
                bool blnSuccess = true;


                return blnSuccess;
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
    }
}
