using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Validation rules for tblCompanyStandardGL rows. No field checks are made yet, so every row
    /// passes.
    /// </summary>
    public class clsCompanyStandardGLValidate
    {
        /// <summary>
        /// Validates all fields on a row of tblCompanyStandardGL before allowing an Insert or Update.
        /// </summary>
        /// <param name="vdrCompanyStandardGL">Row of data in tblCompanyStandardGL</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>True or False</returns>
        public bool ValidateCompanyStandardGL(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnValidate = true;

            try
            {
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnValidate = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnValidate = false;
                throw ex;
            }

            // Always true, because the try block holds no checks. A false result would block the
            // caller's insert or update.
            return blnValidate;
        }
    }
}
