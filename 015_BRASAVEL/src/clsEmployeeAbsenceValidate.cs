/*
 * Returns a bool validation result for an employee absence row. The row and the message list are
 * accepted but not examined, so the method returns true for any input and never appends to the
 * list.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsEmployeeAbsenceValidate
    /// Table: tblEmployeeAbsence
    /// </summary>
    public class clsEmployeeAbsenceValidate {
        
        /// <summary>
        /// ValidateEmployeeAbsence
        /// </summary>
        /// <param name="vdrEmployeeAbsence">DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateEmployeeAbsence(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref List<clsBLLMessage> rlsBLLMessage) {
            // Normal completion keeps this true, because only the rethrowing catch blocks assign
            // false.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // SqlException is listed first, since it derives from Exception and would
                // otherwise be unreachable.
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
