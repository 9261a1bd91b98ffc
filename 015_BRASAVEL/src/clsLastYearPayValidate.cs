/*
 * Validates a last year pay row by checking only whether the shared message list already contains
 * any message; any entry makes the result false. The row itself is not read, and the list is
 * neither added to nor cleared.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsLastYearPayValidate
    /// Table: tblLastYearPay
    /// </summary>
    public class clsLastYearPayValidate {
        
        
        /// <summary>
        /// ValidateLastYearPay
        /// </summary>
        /// <param name="vdrLastYearPay">DORVAVO.Datasets.Standard.dstLastYearPay.tblLastYearPayRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateLastYearPay(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref List<clsBLLMessage> rlsBLLMessage) {
            // The result is true unless the list holds messages or a catch runs.
            bool lblnSuccess = true;
            
            try {

                // Entries left by earlier validations on the same list also fail this call. For
                // example, a Count of 0 gives true and a Count of 1 gives false. A null list
                // raises NullReferenceException, which is rethrown below.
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
