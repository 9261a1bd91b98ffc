using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using DORVAVO;
using System.Collections.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Thin business-layer wrapper over clsDALMetaData. Every method creates its own DAL object,
    /// returns the DAL's result, and rethrows any exception, so callers see either a true/false
    /// result or an exception, never both.
    /// </summary>
    public class clsMetaData
    {
        /// <summary>
        /// Gets from database the list of Stored Procedures in the system. 
        /// </summary>
        /// <param name="rdtStoredProcedures">The resultant data table.</param>
        /// <param name="vstrStoredProcedureNamePrefix">An optional parameter to get the list of Stored Procedures starting with the given prefix</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetStoredProcedures(ref DataTable rdtStoredProcedures, string vstrStoredProcedureNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                // The prefix is passed through unchanged, so any empty or null handling is left to
                // the DAL.
                blnReturn = objMetaDataDAL.SelectStoredProcedureRows(ref rdtStoredProcedures, vstrStoredProcedureNamePrefix);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                // Rethrowing with "throw ex" restarts the stack trace at this method. The false
                // set above is never returned, because the throw leaves the method first.
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Gets the definition of the given Stored Procedure
        /// </summary>
        /// <param name="rdtStoredProcedureDefinition">The resultant data table.</param>
        /// <param name="vstrStoredProcedureName">The name of the Stored Procedure.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetStoredProcedureDefinition(ref DataTable rdtStoredProcedureDefinition, string vstrStoredProcedureName)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectStoredProcedureDefinition(ref rdtStoredProcedureDefinition, vstrStoredProcedureName);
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

        /// <summary>
        /// Gets from database the list of User Functions in the system. 
        /// </summary>
        /// <param name="rdtFunctions">The resultant data table.</param>
        /// <param name="vstrFunctionNamePrefix">An optional parameter to get the list of User Functions starting with the given prefix</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetFunctions(ref DataTable rdtFunctions, string vstrFunctionNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectFunctionRows(ref rdtFunctions, vstrFunctionNamePrefix);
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

        /// <summary>
        /// Gets the definition of the given User Function
        /// </summary>
        /// <param name="rdtFunctionDefinition">The resultant data table.</param>
        /// <param name="vstrFunctionName">The name of the User Function.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetFunctionDefinition(ref DataTable rdtFunctionDefinition, string vstrFunctionName)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectFunctionDefinition(ref rdtFunctionDefinition, vstrFunctionName);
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

        /// <summary>
        /// Gets from database the list of Tables in the system. 
        /// </summary>
        /// <param name="rdtTables">The resultant data table.</param>
        /// <param name="vstrTableNamePrefix">An optional parameter to get the list of Tables starting with the given prefix</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetTables(ref DataTable rdtTables, string vstrTableNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectTableRows(ref rdtTables, vstrTableNamePrefix);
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

        /// <summary>
        /// Gets the definition of the given Table
        /// </summary>
        /// <param name="rdtTables">The resultant data table.</param>
        /// <param name="vstrTableName">The name of the Table.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetTable(ref DataTable rdtTables, string vstrTableName)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectTableRow(ref rdtTables, vstrTableName);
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

        /// <summary>
        /// Gets from database the list of Views in the system. 
        /// </summary>
        /// <param name="rdtViews">The resultant data table.</param>
        /// <param name="strViewNamePrefix">An optional parameter to get the list of Views starting with the given prefix</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetViews(ref DataTable rdtViews, string strViewNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectViewRows(ref rdtViews, strViewNamePrefix);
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

        /// <summary>
        /// Gets the definition of the given View
        /// </summary>
        /// <param name="rdtViewDefinition">The resultant data table.</param>
        /// <param name="vstrViewName">The name of the View.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectViewDefinition(ref rdtViewDefinition, vstrViewName);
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

        /// <summary>
        /// Gets the definition of the given View if the ViewName is not in the list
        /// </summary>
        /// <param name="rdtViewDefinition">The resultant data table.</param>
        /// <param name="vstrViewName">The name of the View.</param>
        /// <param name="lsViewsToExclude">The list of View names to exclude.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName, List<string> lsViewsToExclude)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                // A view name in the exclusion list returns false without querying, the same value
                // an error would give, so callers cannot tell "excluded" from "failed" by the
                // result alone. A null exclusion list throws here and is rethrown.
                if (!lsViewsToExclude.Contains(vstrViewName))
                {
                    blnReturn = objMetaDataDAL.SelectViewDefinition(ref rdtViewDefinition, vstrViewName);
                }
                else
                {
                    blnReturn = false;
                }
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

        /// <summary>
        /// Gets the definition of the given Table
        /// </summary>
        /// <param name="rdtTableDefinition">The resultant data table.</param>
        /// <param name="vstrTableName">The name of the Table.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetTableDefinition(ref DataTable rdtTableDefinition, string vstrTableName)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectTableDefinition(ref rdtTableDefinition, vstrTableName);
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

        /// <summary>
        /// Gets the definition of the given Field
        /// </summary>
        /// <param name="rdtTables">The resultant data table.</param>
        /// <param name="vstrTableName">The name of the Table.</param>
        /// <param name="vstrFieldname">The name of the Field.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool GetField(ref DataTable rdtTables, string vstrTableName, string vstrFieldname)
        {
            bool blnReturn = true;
            clsDALMetaData objMetaDataDAL = new clsDALMetaData();

            try
            {
                blnReturn = objMetaDataDAL.SelectFieldDefinition(ref rdtTables, vstrTableName, vstrFieldname);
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

        /// <summary>
        ///  Copy data row on AddNewRow, Forward, and Backward actions.
        /// </summary>
        /// <param name="vstrTableName">The name of the Table to where the value would be copied.</param>
        /// <param name="rdrSource">The source data row where the values would be get</param>
        /// <param name="rdrTarget">The target data row where the values would be copied.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool CopyTableObjectValues(string vstrTableName, ref DataRow rdrSource, ref DataRow rdrTarget)
        {
            bool blnReturn = true;
            DataTable dtTableDefinition = new DataTable();
            string strArrayPaySpecificFields;
            // Name of the column that links a row to its previous-year row. For table
            // "PPAY_Employee" it is "lngFKPPAY_EmployeePreviousYear". The source row's own key
            // "lngPKPPAY_Employee" is copied into it.
            string strPrimaryKey = "lngFK" + vstrTableName + "PreviousYear";

            try
            {
                // The result of GetTableDefinition is ignored. If it returns false with no
                // exception, the table stays empty and nothing is copied, yet the method still
                // returns true.
                GetTableDefinition(ref dtTableDefinition, vstrTableName);
                // One row per column of vstrTableName. Every column is visited in the order the
                // definition returns them.
                foreach (DataRow dr in dtTableDefinition.Rows)
                {
                    strArrayPaySpecificFields = dr["COLUMN_NAME"].ToString();

                    // The previous-year link is checked before the key filter below. It also
                    // starts with "lngFK", and would otherwise be skipped.
                    if (strArrayPaySpecificFields == strPrimaryKey)
                    {
                        rdrTarget[strPrimaryKey] = rdrSource["lngPK" + vstrTableName];
                    }
                    else if (!(strArrayPaySpecificFields.StartsWith("lngPK", StringComparison.Ordinal) || strArrayPaySpecificFields.StartsWith("lngFK", StringComparison.Ordinal)))
                    {
                        try
                        {
                            // A plain value copy by column name. Both rows must carry the column,
                            // or the DataRow indexer throws.
                            rdrTarget[strArrayPaySpecificFields] = rdrSource[strArrayPaySpecificFields];
                        }
                        catch (Exception ex)
                        {
                            // A column in the database definition but missing from one of the rows
                            // is skipped silently. This relies on the English text of the
                            // exception message, so a localised framework message would turn these
                            // skips into failures.
                            if (ex.Message.Contains("does not belong to table " + vstrTableName))
                            {
                                //Beeter use ContainsColumn, but this one can't deeternine the cause on ArrayPaydate in PPAY_NIHistory but can
                                //in PPAY_Employee.
                            }
                            else
                            {
                                blnReturn = false;
                                // Any other copy failure stops the loop, leaving the target partly
                                // copied with the columns handled so far.
                                throw ex;
                            }
                        }
                    }
                }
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

        /// <summary>
        /// Sets the DataRow to blank field values for brand new DataRows, 
        /// </summary>
        /// <param name="vdtTable">The Table to which the blank DataRow belongs.</param>
        /// <param name="rdr">The reference parameter where the DataRow is passed.</param>
        /// <returns>Returns false on error and true on success.</returns>
        public bool SetDataRowToBlankValues(DataTable vdtTable, ref DataRow rdr)
        {
            bool blnReturn = true;

            try
            {
                // A column name shorter than three characters makes Substring throw, and that
                // aborts the blanking partway through.
                for (int icounter = 0; icounter < vdtTable.Columns.Count; icounter++)
                {
                    // The checks are independent ifs, not else-ifs, but each prefix is distinct,
                    // so at most one assignment runs per column.
                    if (vdtTable.Columns[icounter].ColumnName.Substring(0, 3) == "str")
                    {
                        rdr[vdtTable.Columns[icounter].ColumnName] = "";
                    }

                    if (vdtTable.Columns[icounter].ColumnName.Substring(0, 3) == "lng")
                    {
                        rdr[vdtTable.Columns[icounter].ColumnName] = 0;
                    }

                    if (vdtTable.Columns[icounter].ColumnName.Substring(0, 3) == "bln")
                    {
                        rdr[vdtTable.Columns[icounter].ColumnName] = false;
                    }

                    if (vdtTable.Columns[icounter].ColumnName.Substring(0, 3) == "dbl")
                    {
                        // 0D stores a double zero. A decimal-typed column is converted by the
                        // DataRow when the value is set.
                        rdr[vdtTable.Columns[icounter].ColumnName] = 0D;
                    }

                    if (vdtTable.Columns[icounter].ColumnName.Substring(0, 3) == "dtm")
                    {
                        // Dates get a shared default from clsDefaultColumnValues rather than
                        // DBNull, so new rows never hold null in "dtm" columns.
                        rdr[vdtTable.Columns[icounter].ColumnName] = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                    }
                }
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
    }
}
