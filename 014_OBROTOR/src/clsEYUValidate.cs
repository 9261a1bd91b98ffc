using QUAVOLIX.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Validation hook for EYU rows. Its body is empty, so each row is accepted and the message
    /// list is not changed.
    /// </summary>
    public class clsEYUValidate
    {
        // validateEYU
        public bool ValidateEYU(dstEYU.tblEYURow vdrEYU,
                ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Nothing changes this value, so true is always returned.
            bool validateEYU = true;
            try
            {
                // Recommended that you do not set/change values in ValidateEYU());
            }
            catch (SqlException sqlEx)
            {
                validateEYU = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                validateEYU = false;
                throw ex;
            }

            return validateEYU;
        } // end bool ValidateEYU
    }  // end class
} // end namespace
