using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{

    /// <summary>
    /// Validates the given row in the LUAEOIssuingBody table.
    /// </summary>
    public class clsLUAEOIssuingBodyValidate
    {

        /// <summary>
        /// Validates the given row in the LUAEOIssuingBody table
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">Row in the LUAEOIssuingBody table to validate</param>
        /// <param name="rlsBLLMessage">The list of validation messages</param>
        /// <returns>True if the row passes validation</returns>
        public bool ValidateLUAEOIssuingBody(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // No validation rules are present between the markers below, so every row passes and
            // no messages are added to rlsBLLMessage.
            bool success = true;
            try
            {
				
				//#Validation code starts here - DO NOT CHANGE THIS LINE
				//#Validation code ends here - DO NOT CHANGE THIS LINE 
            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }
    }
}
