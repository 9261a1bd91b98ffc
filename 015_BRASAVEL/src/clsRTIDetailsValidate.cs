/*
 * Validates an RTI details row and returns a bool. Neither the row nor the by-reference message
 * list is examined, so the method returns true for any arguments and leaves the list unchanged.
 */
namespace BRASAVEL {
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;
    
    
    /// <summary>
    /// clsRTIDetailsValidate
    /// Table: tblRTIDetails
    /// </summary>
    public class clsRTIDetailsValidate {
        
        /// <summary>
        /// ValidateRTIDetails
        /// </summary>
        /// <param name="vdrRTIDetails">DORVAVO.Datasets.Standard.dstRTIDetails.tblRTIDetailsRow</param>
        /// <param name="rlsBLLMessage">Reference Collection BLLMessage</param>
        /// <returns>bool</returns>
        public bool ValidateRTIDetails(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref List<clsBLLMessage> rlsBLLMessage) {
            // This stays true on every normal return, because false is set only before a rethrow.
            bool lblnSuccess = true;
            
            try {
                
            }
            catch (SqlException ex) {
                // Database exceptions are handled first, as the more specific type must precede
                // Exception.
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
