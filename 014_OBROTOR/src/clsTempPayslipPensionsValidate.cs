using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

// PURPOSE: To provide IO, BLL, and validation functionality for 
// the tblTempPayslipPensions table.
// NOTES: None.

namespace BRASAVEL
{
    /// <summary>
    /// Validation rules for a tblTempPayslipPensions row before it is written; it holds no state,
    /// so a new instance per call is enough.
    /// </summary>
    public class clsTempPayslipPensionsValidate
    {
        #region Update

        #region Validation

        /// <summary>
        /// As written this always returns true: the try block is empty, so rlsBLLMessage is left
        /// unchanged and nothing can throw.
        /// </summary>
        public Boolean ValidateTempPayslipPensions(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions,
                                               ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Set up to catch SQLExceptions.
            try
            {
            }
            catch (SqlException odx)
            {
                bolRetVal = false;
                throw odx;
            }
            catch (Exception odx)
            {
                bolRetVal = false;
                throw odx;
            }
            // True here means the row passed, and it is the only result the method can give.
            return bolRetVal;
        }

        #endregion
        #endregion
    }
}
