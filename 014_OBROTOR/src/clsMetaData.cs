/*
 * Passes database schema queries from the business layer to clsDALMetaData: names and definitions
 * of stored procedures, functions, tables and views, plus single field definitions. Each getter
 * makes a new clsDALMetaData, lets it fill a caller-supplied DataTable passed by ref, returns its
 * boolean result unchanged and rethrows any exception. One GetViewDefinition overload first checks
 * an exclusion list. CopyTableObjectValues builds on GetTableDefinition, reading COLUMN_NAME from
 * its rows to copy one DataRow's values into another while leaving key columns alone.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets;
using QUAVOLIX;
using DraleRix.Generic;

namespace OBROTOR
{
    public class clsMetaData
    {
        /// <summary>
        /// Fills rdtStoredProcedures with the stored procedures the data layer selects for
        /// vstrStoredProcedureNamePrefix, which is passed on unchanged; how the prefix is matched
        /// is up to SelectStoredProcedureRows.
        /// </summary>
        public bool GetStoredProcedures(ref DataTable rdtStoredProcedures, string vstrStoredProcedureNamePrefix)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                // The table goes by ref, so the data layer may fill it in place or hand back
                // another instance, and the caller sees either.
                blnReturnValue = objDALMetaData.SelectStoredProcedureRows(ref rdtStoredProcedures, vstrStoredProcedureNamePrefix);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills rdtStoredProcedureDefinition for one stored procedure named in full, as opposed to
        /// the prefix taken by GetStoredProcedures.
        /// </summary>
        public bool GetStoredProcedureDefinition(ref DataTable rdtStoredProcedureDefinition, string vstrStoredProcedureName)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectStoredProcedureDefinition(ref rdtStoredProcedureDefinition, vstrStoredProcedureName);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills rdtFunctions with the functions the data layer selects for the given name prefix;
        /// the result is SelectFunctionRows' own.
        /// </summary>
        public bool GetFunctions(ref DataTable rdtFunctions, string vstrFunctionNamePrefix)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectFunctionRows(ref rdtFunctions, vstrFunctionNamePrefix);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills rdtFunctionDefinition for one function named in full.
        /// </summary>
        public bool GetFunctionDefinition(ref DataTable rdtFunctionDefinition, string vstrFunctionName)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectFunctionDefinition(ref rdtFunctionDefinition, vstrFunctionName);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills rdtTables with the tables SelectTableRows selects by prefix.
        /// </summary>
        public bool GetTables(ref DataTable rdtTables, string vstrTableNamePrefix)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectTableRows(ref rdtTables, vstrTableNamePrefix);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Looks up one table by its full name through the singular SelectTableRow, filling the
        /// same kind of table as GetTables.
        /// </summary>
        public bool GetTable(ref DataTable rdtTables, string vstrTableName)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectTableRow(ref rdtTables, vstrTableName);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills rdtViews with the views selected by prefix.
        /// </summary>
        public bool GetViews(ref DataTable rdtViews, string strViewNamePrefix)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectViewRows(ref rdtViews, strViewNamePrefix);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills rdtViewDefinition for one view named in full, with no exclusion check.
        /// </summary>
        public bool GetViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectViewDefinition(ref rdtViewDefinition, vstrViewName);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Skips views named in lsViewsToExclude. A listed name returns false without calling the
        /// data layer and leaves rdtViewDefinition as it was. List.Contains compares with string
        /// equality, so vwStaff in the list does not exclude vwstaff. A null list throws
        /// NullReferenceException, which is rethrown.
        /// </summary>
        public bool GetViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName, List<string> lsViewsToExclude)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                if (!lsViewsToExclude.Contains(vstrViewName))
                {
                    blnReturnValue = objDALMetaData.SelectViewDefinition(ref rdtViewDefinition, vstrViewName);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// CopyTableObjectValues reads a COLUMN_NAME field from each row this returns and treats
        /// each row as one column of the table.
        /// </summary>
        public bool GetTableDefinition(ref DataTable rdtTableDefinition, string vstrTableName)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectTableDefinition(ref rdtTableDefinition, vstrTableName);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills the passed table with the definition of one field, given both the table name and
        /// the field name.
        /// </summary>
        public bool GetField(ref DataTable rdtTables, string vstrTableName, string vstrFieldname)
        {
            bool blnReturnValue = true;
            clsDALMetaData objDALMetaData = new clsDALMetaData();

            try
            {
                blnReturnValue = objDALMetaData.SelectFieldDefinition(ref rdtTables, vstrTableName, vstrFieldname);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Copies values from rdrSource into rdrTarget for every column listed in vstrTableName's
        /// definition whose name does not start with lngPK or lngFK, so the target's keys and links
        /// stay as they were. The target row is changed in place. If the definition comes back
        /// empty, nothing is copied and the method still returns true.
        /// </summary>
        public bool CopyTableObjectValues(string vstrTableName, ref DataRow rdrSource, ref DataRow rdrTarget)
        {
            bool blnReturnValue = true;
            DataTable dtTable = new DataTable();
            string strCOlumnName = "";

            try
            {
                GetTableDefinition(ref dtTable, vstrTableName);

                foreach (DataRow dr in dtTable.Rows)
                {
                    // Key columns are recognised by the first five characters of their names.
                    strCOlumnName = dr["COLUMN_NAME"].ToString();

                    // Don't copy over PK & FK columns!!
                    if (!strCOlumnName.StartsWith("lngPK", StringComparison.Ordinal) && !strCOlumnName.StartsWith("lngFK", StringComparison.Ordinal))
                    {
                        // Each column has its own try, so a column the rows lack does not end the
                        // loop for the remaining columns.
                        try
                        {
                            // For columns lngPKEmployee, strName and lngFKDepartment, only strName
                            // is copied. A column missing from either row raises an
                            // ArgumentException whose message names that row's own DataTable. The
                            // error is therefore ignored only when that table's TableName equals
                            // vstrTableName. Any other failure, including a value the target
                            // column cannot take, is rethrown.
                            rdrTarget[strCOlumnName] = rdrSource[strCOlumnName];
                        }
                        catch (Exception Excep)
                        {
                            // Sometimes a "Source Table" will exist, but there may be less columns than the target table, which would cause an error.
                            // Ignore these errors
                            if (Excep.Message.Contains("does not belong to table " + vstrTableName))
                            {}
                            else
                            {
                                blnReturnValue = false;
                                throw Excep;
                            }                            
                        }
                    }
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }
    }
}
