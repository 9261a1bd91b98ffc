/*
 * Returns a bool validation result for an activity row. Neither the row nor the by-reference
 * message list is read, so every call returns true and adds no messages, even when either argument
 * is null.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsActivityValidate
    /// Table: tblActivity
    /// </summary>
    public class clsActivityValidate {
        
        /// <summary>
        /// ValidateActivity
        /// </summary>
        /// <param name="vdrActivity">DORVAVO.Datasets.Standard.dstActivity.tblActivityRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateActivity(dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage) {
            // Only the catch blocks set this to false, and both of them rethrow, so a normal
            // return always carries true.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // The SqlException handler comes first because a handler for the base Exception
                // placed ahead of it would make it unreachable and stop the build.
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
