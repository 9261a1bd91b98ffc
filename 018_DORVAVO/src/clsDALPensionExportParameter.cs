    /*
     * Builds the parameter list for a pension export definition row. Its columns describe a
     * delimited export: a file definition name, an export folder, a delimiter and SQL text split
     * into clauses. SetParameter adds @lngPK only for an Update, then one parameter per column,
     * with null text columns sent as "" and a null flag sent as false. The caller supplies and
     * later runs the command; this method only adds to its Parameters.
     */
    using System;
    using System.Data;
    using System.Data.SqlClient;

    namespace DORVAVO
    {
        /// <summary>
        /// Class file to hold stored procedure parameter calls for PensionExport table
        /// </summary>
        /// <remarks>
        /// <para>Version: 3.0      Date: 04/08/2016</para>
        /// <list type="ddChanges">
        /// <listheader>
        /// <description> Added   : </description>
        /// </listheader>
        /// <item>
        /// <description>None</description>
        /// </item>
        /// <listheader>
        /// <description>  Changed :  -</description>
        /// </listheader>
        /// <item>
        /// <description>None</description>
        /// </item>
        /// </list>
        /// </remarks>
        internal class clsDALPensionExportParameter
        {
            /// <summary>
            /// Method to call SP to add 1 data row to the PensionExport table for the supplied data row
            /// </summary>
            /// <param name="rcmd">Command object to add parameters to</param>
            /// <param name="vdrPensionExport">Data row to act as parameter source</param>
            /// <param name="venmSQLOperation">The intended SQL operation that the parameter object will be used for</param>
            /// <returns>true if no error and inserted row otherwise false</returns>
            /// <remarks>
            /// <para>Version: 3.0      Date: 04/08/2016</para>
            /// <list type="ddChanges">
            /// <listheader>
            /// <description> Added   : </description>
            /// </listheader>
            /// <item>
            /// <description>None</description>
            /// </item>
            /// <listheader>
            /// <description>  Changed :  -</description>
            /// </listheader>
            /// <item>
            /// <description>None</description>
            /// </item>
            /// </list>
            /// </remarks>
            public Boolean SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport, clsEnum.enmSQLOperation venmSQLOperation)
            {
                // Stays true unless an exception occurs, and every exception is rethrown, so a
                // normal return is always true.
                Boolean booReturn = true;

                // Failures are rethrown unchanged in type, so the caller decides what to do with a
                // partly filled command.
                try
                {
                    // Only Update needs the row key. An Insert sends only the data columns, so the
                    // insert procedure must not declare a required @lngPK.
                    if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    {
                        // For example, an Update of a row whose lngPKPensionExport is 7 sends
                        // @lngPK = 7 ahead of the data columns.
                        rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionExport.lngPKPensionExport;
                    }
                    // A null beneficiary key is sent as 0. IsNull is checked first so that the
                    // typed property is read only when the column holds a value.
                    if (vdrPensionExport.IsNull("lngFKBeneficiary"))
                        rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
                    else
                        rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrPensionExport.lngFKBeneficiary;
                    // Each null text column becomes "". NVarChar is given no size, so the length
                    // is taken from the value, which lets long SQL text through.
                    if (vdrPensionExport.IsNull("strFileDefinitionName"))
                        rcmd.Parameters.Add("@strFileDefinitionName", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strFileDefinitionName", SqlDbType.NVarChar).Value = vdrPensionExport.strFileDefinitionName;
                    // The SQL text is stored here as a parameter value and is not run by this
                    // method.
                    if (vdrPensionExport.IsNull("strSQL"))
                        rcmd.Parameters.Add("@strSQL", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQL", SqlDbType.NVarChar).Value = vdrPensionExport.strSQL;
                    if (vdrPensionExport.IsNull("strExportFolder"))
                        rcmd.Parameters.Add("@strExportFolder", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strExportFolder", SqlDbType.NVarChar).Value = vdrPensionExport.strExportFolder;
                    if (vdrPensionExport.IsNull("strDelimiter"))
                        rcmd.Parameters.Add("@strDelimiter", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strDelimiter", SqlDbType.NVarChar).Value = vdrPensionExport.strDelimiter;
                    // The source query, header and trailer SQL columns are saved in the same way:
                    // null becomes "".
                    if (vdrPensionExport.IsNull("strSourceQuery"))
                        rcmd.Parameters.Add("@strSourceQuery", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSourceQuery", SqlDbType.NVarChar).Value = vdrPensionExport.strSourceQuery;
                    if (vdrPensionExport.IsNull("strSQLHeader"))
                        rcmd.Parameters.Add("@strSQLHeader", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQLHeader", SqlDbType.NVarChar).Value = vdrPensionExport.strSQLHeader;
                    if (vdrPensionExport.IsNull("strSQLTrailer"))
                        rcmd.Parameters.Add("@strSQLTrailer", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQLTrailer", SqlDbType.NVarChar).Value = vdrPensionExport.strSQLTrailer;
                    // The FROM, WHERE, ORDER BY and GROUP BY pieces are each sent as a separate
                    // parameter. An empty clause is sent as "" rather than null, so whatever joins
                    // them must treat "" as "no clause".
                    if (vdrPensionExport.IsNull("strSQLFrom"))
                        rcmd.Parameters.Add("@strSQLFrom", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQLFrom", SqlDbType.NVarChar).Value = vdrPensionExport.strSQLFrom;
                    if (vdrPensionExport.IsNull("strSQLWhere"))
                        rcmd.Parameters.Add("@strSQLWhere", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQLWhere", SqlDbType.NVarChar).Value = vdrPensionExport.strSQLWhere;
                    if (vdrPensionExport.IsNull("strSQLOrderBy"))
                        rcmd.Parameters.Add("@strSQLOrderBy", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQLOrderBy", SqlDbType.NVarChar).Value = vdrPensionExport.strSQLOrderBy;
                    if (vdrPensionExport.IsNull("strSQLGroupBy"))
                        rcmd.Parameters.Add("@strSQLGroupBy", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSQLGroupBy", SqlDbType.NVarChar).Value = vdrPensionExport.strSQLGroupBy;
                    // A null flag is sent as false. For example, a row whose blnUseStaffNo is null
                    // reaches the procedure as bit 0.
                    if (vdrPensionExport.IsNull("blnUseStaffNo"))
                        rcmd.Parameters.Add("@blnUseStaffNo", SqlDbType.Bit).Value = false;
                    else

                        rcmd.Parameters.Add("@blnUseStaffNo", SqlDbType.Bit).Value = vdrPensionExport.blnUseStaffNo;
            }
            catch (SqlException odbE)
            {
                // Set before the rethrow, so it does not reach the caller.
                booReturn = false;
                throw odbE;
            }
            catch (Exception oExc)
            {
                // Covers any other failure, for instance a column name that the row's table does
                // not contain.
                booReturn = false;
                throw oExc;
            }
            // Reached only after every parameter was added.
            return booReturn;
        }
        }
    }
