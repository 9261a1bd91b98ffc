/*
 * Returns a bool validation result for a user row. Neither the row nor the shared message list is
 * read, so every call returns true and adds no messages, even when given null.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsUserValidate
    /// Table: tblUser
    /// </summary>
    public class clsUserValidate {
        
        /// <summary>
        /// ValidateUser
        /// </summary>
        /// <param name="vdrUser">DORVAVO.Datasets.Standard.dstUser.tblUserRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateUser(dstUser.tblUserRow vdrUser, ref List<clsBLLMessage> rlsBLLMessage) {
            // False is assigned only in catch blocks that rethrow, so callers only ever see true.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // The specific SqlException catch sits ahead of the general one, as the compiler
                // requires.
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
