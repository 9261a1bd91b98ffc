/*
 * Runs caller-built SELECT text through the data layer, and uses that to test whether a named
 * column exists in a named table. DoesFieldExistInTable builds a query against
 * INFORMATION_SCHEMA.columns and sends it through GetDynamicSQL, which passes the text unchanged
 * to the DAL's SelectRows.
 */
using System;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

namespace OBROTOR
{
    public class clsDynamicSQL
    {
        /// <summary>
        /// Fills the caller's table and returns SelectRows' Boolean as is; exceptions are rethrown,
        /// so false can only come from SelectRows itself.
        /// </summary>
        public Boolean GetDynamicSQL(ref DataTable rdtDynamicSQL, String vstrSQL)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALDynamicSQL objDALDynamicSQL = new QUAVOLIX.clsDALDynamicSQL();

            try
            {
                blnReturn = objDALDynamicSQL.SelectRows(ref rdtDynamicSQL, vstrSQL);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public Boolean DoesFieldExistInTable(String strTableName, String strFieldName)
        {
            Boolean blnReturn = false;
            OBROTOR.clsDynamicSQL objDynamicSQL = new OBROTOR.clsDynamicSQL();
            DataTable dtTableDetails = new DataTable();
            // Null names become empty strings, and each single quote is doubled so the value stays
            // inside its quoted SQL literal, e.g. ab'c becomes ab''c.
            String strSafeTableName = (strTableName ?? "").Replace("'", "''");
            String strSafeFieldName = (strFieldName ?? "").Replace("'", "''");

            try
            {
                // Filters on table_name and column_name only, not schema, so a same-named table in
                // any schema counts; true needs at least one matching row.
                if (objDynamicSQL.GetDynamicSQL(ref dtTableDetails, "select * from INFORMATION_SCHEMA.columns where table_name = '" + strSafeTableName + "' and column_name  = '" + strSafeFieldName + "'"))
                {
                    if (dtTableDetails.Rows.Count > 0)
                    {
                        blnReturn = true;
                    }
                }

            }
            catch (Exception)
            {
                throw;
            }
            return blnReturn;

        }



    }//end of class

}//end of namespace
