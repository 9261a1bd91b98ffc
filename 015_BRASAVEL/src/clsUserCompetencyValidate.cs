/*
 * Gives a bool validation result for a user competency row. The try block reads neither the row
 * nor the message list, so each call returns true, adds no messages, and accepts null arguments
 * without error.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsUserCompetencyValidate
    /// Table: tblUserCompetency
    /// </summary>
    public class clsUserCompetencyValidate {
        
        /// <summary>
        /// ValidateUserCompetency
        /// </summary>
        /// <param name="vdrUserCompetency">DORVAVO.Datasets.Standard.dstUserCompetency.tblUserCompetencyRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateUserCompetency(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref List<clsBLLMessage> rlsBLLMessage) {
            // Only the catch blocks assign false, and each one rethrows, so a returned value is
            // always true.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // This catch must come before the Exception catch because SqlException derives
                // from it.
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
