using System.Collections.Generic;
using System.Data.SqlClient;
using System;

/// <summary>
/// Business Logic Layer for validation of the EmployeeBFNI of table class 
/// </summary>
namespace OBROTOR
{
    /// <summary>
    /// Validation hook for EmployeeBFNI rows. It currently holds no rules, so every row passes.
    /// </summary>
    public class clsEmployeeBFNIValidate
    {
        /// <summary>
        ///  Validates the given EmployeeBFNI row
        /// </summary>
        /// <param name="vdrEmployeeBFNI">An EmployeeBFNI object that needs validating</param>
        /// <param name="rlsBLLMessage">A List of Business Logic Layer messages validation failures or general information</param>
        /// <returns>Boolean flag reflecting success</returns>
        public bool ValidateEmployeeBFNI( QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            try
            {
                // No checks are made, so true is always returned and no messages are added to the
                // list.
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
