/*
 * Gives a bool validation result for a pay AEO row. The method reads neither the row nor the
 * message list passed by reference, so it returns true for any input and adds no messages.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsPayAEOValidate
    /// Table: tblPayAEO
    /// </summary>
    public class clsPayAEOValidate {
        
        /// <summary>
        /// ValidatePayAEO
        /// </summary>
        /// <param name="vdrPayAEO">DORVAVO.Datasets.Standard.dstPayAEO.tblPayAEORow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidatePayAEO(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage) {
            // Only the rethrowing catch blocks assign false, so a returned value is always true.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // SqlException is ordered before Exception because the base type's catch would
                // otherwise hide it.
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
