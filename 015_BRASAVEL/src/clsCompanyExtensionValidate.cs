/*
 * Reports whether a company-extension row passes validation; the try block in
 * ValidateCompanyExtension holds no checks, so it returns true for every row, null included.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using System.Windows.Forms;

namespace BRASAVEL
{
    public class clsCompanyExtensionValidate
    {
        public bool ValidateCompanyExtension(DORVAVO.Datasets.Standard.dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Only the catch paths set this to false, and each of them rethrows, so a caller gets
            // either true or an exception.
            bool blnResult = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
    }
}
