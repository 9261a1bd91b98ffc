/*
 * Validates a batch number row and returns a bool. The body reads neither the row nor the message
 * list, so the result is true for any row, null included, and the list is left as passed.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsBatchNumberValidate
    /// Table: tblBatchNumber
    /// </summary>
    public class clsBatchNumberValidate {
        
        /// <summary>
        /// ValidateBatchNumber
        /// </summary>
        /// <param name="vdrBatchNumber">DORVAVO.Datasets.Standard.dstBatchNumber.tblBatchNumberRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateBatchNumber(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage) {
            // This is the initial result, and no path that returns normally changes it.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // The flag is cleared before the rethrow, but the method then leaves by exception,
                // so this false never reaches a caller.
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
