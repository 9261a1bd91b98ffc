/*
 * Runs SQL text through DORVAVO.clsDALDynamicSQL into a DataTable. It uses that to test whether a
 * column exists, by querying INFORMATION_SCHEMA.COLUMNS for a table name and a column name.
 */
#region Imports

using System;
using System.Data;
using System.Data.SqlClient;


using DORVAVO.Datasets.Standard;

#endregion

namespace BRASAVEL
{
    public class clsDynamicSQL
    {
        #region Functions

        /// <summary>
        /// Passes vstrSQL to SelectRows unchanged and returns its result. The rows arrive in the
        /// caller's rdtDynamicSQL.
        /// </summary>
        public bool GetDynamicSQL(ref DataTable rdtDynamicSQL, string vstrSQL)
        {
            bool blnResult = true;

            DORVAVO.clsDALDynamicSQL objDynamicSQL = new DORVAVO.clsDALDynamicSQL();

            try
            {
                blnResult = objDynamicSQL.SelectRows(ref rdtDynamicSQL, vstrSQL);
            }
            catch (SqlException SQLExc)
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


        public bool DoesFieldExistInTable(string strTableName, string strFieldName)
        {
            bool blnResult = false;

            clsDynamicSQL objDynamicSQL = new clsDynamicSQL();
            DataTable rdtDynamicSQL = new DataTable();

            try
            {
                // A null name becomes "" and each single quote is doubled so the name stays inside
                // its string literal; for example a'b becomes a''b.
                if (objDynamicSQL.GetDynamicSQL(ref rdtDynamicSQL, "select * from INFORMATION_SCHEMA.columns where table_name = '" + (strTableName ?? "").Replace("'", "''") + "' and column_name  = '" + (strFieldName ?? "").Replace("'", "''") + "'"))
                {
                    // True only when at least one matching column row comes back. False if
                    // SelectRows reports failure or no row matches.
                    if (rdtDynamicSQL.Rows.Count > 0)
                    {
                        blnResult = true;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnResult;
        }
        #endregion
    }
}
