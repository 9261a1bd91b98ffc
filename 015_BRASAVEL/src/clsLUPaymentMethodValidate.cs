/*
 * Returns a bool validation result for an LU payment method row. The try block examines neither
 * the row nor the shared message list, so the call always returns true, even with null arguments,
 * and appends nothing.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsLUPaymentMethodValidate
    /// Table: tblLUPaymentMethod
    /// </summary>
    public class clsLUPaymentMethodValidate {
        
        /// <summary>
        /// ValidateLUPaymentMethod
        /// </summary>
        /// <param name="vdrLUPaymentMethod">DORVAVO.Datasets.Standard.dstLUPaymentMethod.tblLUPaymentMethodRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateLUPaymentMethod(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage) {
            // This stays true on every path that returns normally.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // SqlException must appear before the base Exception handler, or this block could
                // never be reached.
                lblnSuccess = false;
                throw ex;
            }
            catch (Exception ex) {
                // This catches all remaining exception types, marks failure, and rethrows, so the
                // caller sees the exception rather than false.
                lblnSuccess = false;
                throw ex;
            }
            
            // RETURN boolean value
            return lblnSuccess;
        }
    }
}
