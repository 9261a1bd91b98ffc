/*
 * Validates an employee BFNI row and reports the outcome as a bool. The body reads neither the row
 * nor the by-reference message list, so every call returns true and leaves the list as it was.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsEmployeeBFNIValidate
    /// Table: tblEmployeeBFNI
    /// </summary>
    public class clsEmployeeBFNIValidate {
        
        /// <summary>
        /// ValidateEmployeeBFNI
        /// </summary>
        /// <param name="vdrEmployeeBFNI">DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateEmployeeBFNI(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref List<clsBLLMessage> rlsBLLMessage) {
            // Only the catch blocks below, each of which rethrows, ever set this to false.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // Setting the flag here has no effect on the caller, because the exception
                // propagates instead of a value being returned.
                lblnSuccess = false;
                throw ex;
            }
            catch (Exception ex) {
                lblnSuccess = false;
                throw ex;
            }
            
            // RETURN boolean value
            return lblnSuccess;
        }
    }
}
