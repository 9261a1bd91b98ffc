/*
 * Returns a bool validation result for a personal rep row. The row and the shared message list are
 * taken but never read, so every call returns true and adds nothing to the list, null arguments
 * included.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsPersonalRepValidate
    /// Table: tblPersonalRep
    /// </summary>
    public class clsPersonalRepValidate {
        
        /// <summary>
        /// ValidatePersonalRep
        /// </summary>
        /// <param name="vdrPersonalRep">DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidatePersonalRep(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage) {
            // Both catch blocks rethrow after setting false, so a caller never receives false.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // The SqlException handler has to precede the general Exception handler, or it
                // would be unreachable.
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
