/*
 * Copies the fields of one tblTempTaxCodeUplift row into named parameters on a SqlCommand supplied
 * by the caller, so a stored-procedure call can send that row to the database. The key parameter
 * @lngPK is added only for the Update operation. Every other column is added in all modes, and a
 * database null in the row is replaced by 0 for the company key or by an empty string for the text
 * columns. The method returns true whenever it returns normally, and any exception reaches the
 * caller.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALTempTaxCodeUpliftParameter
    {
        /// <summary>
        /// Parameters are appended to the command's existing collection. Setting the command text,
        /// type and connection is left to the caller.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                // For Insert the key is left out, so the insert procedure gets no @lngPK. For
                // Update the key identifies the row to change.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrTempTaxCodeUplift.lngPKTempTaxCodeUplift;
                }
                // IsNull is checked by column name before the typed property is read, because
                // reading the typed property of a null column throws StrongTypingException. For
                // example, a row with no company becomes @lngFKCompany = 0, which the database
                // cannot tell apart from a real company key of 0.
                if (vdrTempTaxCodeUplift.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrTempTaxCodeUplift.lngFKCompany;
                }
                if (vdrTempTaxCodeUplift.IsNull("strEmployeeNumber"))
                {
                    // Null text is sent as an empty string rather than DBNull, so the procedure
                    // never sees null for the four text columns.
                    rcmd.Parameters.Add("@strEmployeeNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempTaxCodeUplift.strEmployeeNumber;
                }
                if (vdrTempTaxCodeUplift.IsNull("strEmployeeName"))
                {
                    rcmd.Parameters.Add("@strEmployeeName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeName", System.Data.SqlDbType.NVarChar).Value = vdrTempTaxCodeUplift.strEmployeeName;
                }
                if (vdrTempTaxCodeUplift.IsNull("strOldTaxCode"))
                {
                    rcmd.Parameters.Add("@strOldTaxCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strOldTaxCode", System.Data.SqlDbType.NVarChar).Value = vdrTempTaxCodeUplift.strOldTaxCode;
                }
                if (vdrTempTaxCodeUplift.IsNull("strNewTaxCode"))
                {
                    rcmd.Parameters.Add("@strNewTaxCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNewTaxCode", System.Data.SqlDbType.NVarChar).Value = vdrTempTaxCodeUplift.strNewTaxCode;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
