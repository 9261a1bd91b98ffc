using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

// PURPOSE: To provide IO, BLL, and validation functionality for 
// the tblTempUpdate table.
// NOTES: None.

namespace OBROTOR
{
    /// <summary>
    /// Validation rules for a tblTempUpdate row before it is written; it holds no state, so a new
    /// instance per call is enough.
    /// </summary>
    public class clsTempUpdateValidate
    {
        #region Update

        #region Validation

        /// <summary>
        /// As written this always returns true: the try block is empty, so no message is ever added
        /// to rlsBLLMessage and no exception can come from it.
        /// </summary>
        public Boolean ValidateTempUpdate(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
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
