/*
 * Gives a bool validation result for a company AE letters row. The method leaves the row and the
 * by-reference message list untouched and returns true on every call, null arguments included.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsCompanyAELettersValidate
    /// Table: tblCompanyAELetters
    /// </summary>
    public class clsCompanyAELettersValidate {
        
        /// <summary>
        /// ValidateCompanyAELetters
        /// </summary>
        /// <param name="vdrCompanyAELetters">DORVAVO.Datasets.Standard.dstCompanyAELetters.tblCompanyAELettersRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateCompanyAELetters(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref List<clsBLLMessage> rlsBLLMessage) {
            // It stays true unless a catch runs, and each catch ends in a rethrow, so callers only
            // ever receive true.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                lblnSuccess = false;
                throw ex;
            }
            catch (Exception ex) {
                // This handles every exception other than SqlException, which the previous block
                // has already taken.
                lblnSuccess = false;
                throw ex;
            }
            
            // RETURN boolean value
            return lblnSuccess;
        }
    }
}
