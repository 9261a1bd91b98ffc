/*
 * Decides whether a company email message row passes by looking only at the shared message list:
 * if the list already holds any message, the result is false. The row is not read, and the list is
 * not changed.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsCompanyEmailMessageValidate
    /// Table: tblCompanyEmailMessage
    /// </summary>
    public class clsCompanyEmailMessageValidate {
        
        /// <summary>
        /// ValidateCompanyEmailMessage - 
        /// </summary>
        /// <param name="vdrCompanyEmailMessage">DORVAVO.Datasets.Standard.dstCompanyEmailMessage.tblCompanyEmailMessageRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateCompanyEmailMessage(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref List<clsBLLMessage> rlsBLLMessage) {
            // The result starts as true and is changed only by the count check below or by a
            // catch.
            bool lblnSuccess = true;
            
            try {


                // Messages added to this list by earlier checks also count here. For example, a
                // Count of 0 returns true and a Count of 3 returns false. A null list throws
                // NullReferenceException, which the general catch rethrows.
                if ((rlsBLLMessage.Count > 0)) {
                    lblnSuccess = false;
                }
                
            }
            catch (SqlException ex) {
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
