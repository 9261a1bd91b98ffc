/*
 * Fills a SqlCommand's parameters from one link row for an insert or update stored procedure. It
 * adds the key only for updates and sends 0 in place of a null foreign key. The caller creates the
 * command and runs it; this class only adds parameters.
 */
using System.Data.SqlClient;
using System.Data;
using System.Data.Common;
using System;
using DORVAVO.Datasets.Standard;
using static DORVAVO.Datasets.Standard.dstNestSubmissionEmployeeLink;

namespace DORVAVO
{
    // DAL specific class for tblNestSubmissionEmployeeLinkParameter

    internal class clsDALNestSubmissionEmployeeLinkParameter
    {
        // Common parameter setting for tblNestSubmissionEmployeeLinkParameter
        public bool SetParameter(ref SqlCommand rcmd, tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetVal = true;
            try
            {
                // For Update, "@lngPK" carries the row's own key so the procedure can locate the
                // row; an insert omits it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLink;
                }
                // IsNull checks by column name, so the string must match the row's column. A null
                // foreign key is sent as 0, not as a database null; for example, a row with no
                // employee binds @lngFKEmployee = 0.
                if (vdrNestSubmissionEmployeeLink.IsNull("lngFKNestTransaction") == true)
                {
                    rcmd.Parameters.Add("@lngFKNestTransaction", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKNestTransaction", System.Data.SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngFKNestTransaction;
                }
                if (vdrNestSubmissionEmployeeLink.IsNull("lngFKEmployee") == true)
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngFKEmployee;
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            // The result is always true when this line is reached, because any failure has already
            // left through a rethrow.
            return blnRetVal;
        }
    }
}
