/*
 * Returns the validation result for a beneficiary type row as a bool. Nothing in the try block
 * inspects the row or the shared message list, so the call returns true and adds no messages,
 * whatever is passed.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsBeneficiaryTypeValidate
    /// Table: tblBeneficiaryType
    /// </summary>
    public class clsBeneficiaryTypeValidate {
        
        /// <summary>
        /// ValidateBeneficiaryType
        /// </summary>
        /// <param name="vdrBeneficiaryType">DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateBeneficiaryType(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref List<clsBLLMessage> rlsBLLMessage) {
            // This stays true on every normal exit, since the assignments to false sit only in
            // catch blocks that rethrow.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // The specific SqlException handler must come before the general Exception one
                // below it.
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
