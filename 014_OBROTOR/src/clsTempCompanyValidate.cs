using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Validation rules for tblTempCompany rows. No field checks are made yet, so every row passes.
    /// </summary>
    public class clsTempCompanyValidate
    {
        /// <summary>
        /// Validates all fields on a row of tblTempCompany before allowing an Insert or Update.
        /// </summary>
        /// <param name="vdrTempCompany">Row of data in tblTempCompany</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>True or False</returns>
        public bool ValidateTempCompany(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage)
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
            // caller's save.
            return blnValidate;
        }
    }
}
