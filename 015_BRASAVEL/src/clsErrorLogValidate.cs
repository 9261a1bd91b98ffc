/*
 * Produces a bool validation result for an error log row. No field of the row and no entry of the
 * message list is consulted, so the method returns true for any arguments and adds no messages.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsErrorLogValidate
    /// Table: tblErrorLog
    /// </summary>
    public class clsErrorLogValidate {
        
        /// <summary>
        /// ValidateErrorLog
        /// </summary>
        /// <param name="vdrErrorLog">DORVAVO.Datasets.Standard.dstErrorLog.tblErrorLogRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateErrorLog(dstErrorLog.tblErrorLogRow vdrErrorLog, ref List<clsBLLMessage> rlsBLLMessage) {
            // True is the only value a caller can receive, since both catches rethrow after
            // setting false.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // Database exceptions are caught ahead of the general handler, which is the order
                // the compiler requires.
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
