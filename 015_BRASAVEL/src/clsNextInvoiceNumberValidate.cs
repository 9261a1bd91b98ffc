/*
 * Validator for next invoice number rows. It takes the row and the caller's message list like the
 * other Validate methods, but checks nothing: the list is not touched and the result is true for
 * any row.
 */
#region Imports
using System;
using System.Collections.Generic;

using GalneRen;

using DORVAVO.Datasets.Standard;
#endregion

namespace BRASAVEL
{
    public class clsNextInvoiceNumberValidate
    {
        #region Functions

        public bool ValidateNextInvoiceNumber(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref List<clsBLLMessage> rlsBLLMessage)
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
