/*
 * Decides whether a payment method row passes by looking only at the by-reference message list: a
 * non-empty list means false. The row is not inspected, and the list is returned unchanged.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsPaymentMethodValidate
    /// Table: tblPaymentMethod
    /// </summary>
    public class clsPaymentMethodValidate {
        
        
        /// <summary>
        /// ValidatePaymentMethod
        /// </summary>
        /// <param name="vdrPaymentMethod">DORVAVO.Datasets.Standard.dstPaymentMethod.tblPaymentMethodRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidatePaymentMethod(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage) {
            // The result begins as true; only the count check or a catch alters it.
            bool lblnSuccess = true;
            
            try {

                // Any message already in the list fails the row, including messages from other
                // validators that share the list. For example, a Count of 0 returns true and a
                // Count of 4 returns false. A null list throws, and the general catch rethrows it.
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
