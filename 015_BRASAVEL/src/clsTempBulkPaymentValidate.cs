/*
 * Validator for TempBulkPayment rows in the shared row plus message-list form. Its try block holds
 * no statements, so every row is accepted: the method returns true and adds nothing to
 * rlsBLLMessage.
 */
#region Imports
using System;
using System.Collections.Generic;

using GalneRen;

using DORVAVO.Datasets.Standard;
#endregion

namespace BRASAVEL
{
    public class clsTempBulkPaymentValidate
    {
        #region Functions

        public bool ValidateTempBulkPayment(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;

        }
        #endregion
    }
}
