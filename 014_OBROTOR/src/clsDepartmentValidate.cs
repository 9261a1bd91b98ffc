using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Validation rules for tblDepartment rows. No field checks are made yet, so every row passes.
    /// </summary>
    public class clsDepartmentValidate
    {
        /// <summary>
        /// Validates all fields on a row of tblDepartment before allowing an Insert or Update.
        /// </summary>
        /// <param name="vdrDepartment">Row of data in tblDepartment</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>True or False</returns>
        public bool ValidateDepartment(dstDepartment.tblDepartmentRow vdrDepartment, ref List<clsBLLMessage> rlsBLLMessage)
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

            // Always true, because the try block holds no checks. Callers can still rely on a
            // false result meaning the insert or update is blocked.
            return blnValidate;
        }
    }
}
