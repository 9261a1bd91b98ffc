/*
 * Gives temp batch input rows a validation entry point: ValidateTempBatchInput returns true
 * whatever row is passed, including null, and leaves the message list untouched.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempBatchInputValidate
    {
        public bool ValidateTempBatchInput(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  /*Validation*/

            try
            {
                // No step before this sets the flag to false, so every caller gets true.
                return blnSucceeded;

            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
