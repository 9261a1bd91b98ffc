    using System;
    using System.Data;
    using System.Data.SqlClient;

    namespace DORVAVO
    {
        /// <summary>
        /// Class file to hold stored procedure calls for PlannedPeriod table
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
        public class clsDALPlannedPeriod
        {
            /// <summary>
            /// Method to call SP to return 1 data row from the PlannedPeriod table for the supplied data row PK
            /// </summary>
            /// <param name="vintPK">Data row PK</param>
            /// <param name="rdtPlannedPeriod">Resulting PlannedPeriod data table</param>
            /// <returns>true if no error and returns row(s) otherwise false</returns>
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
            public Boolean SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
            {
                // Starts true and changes only through the connection lookup or an empty result,
                // because any exception is rethrown rather than returned as false.
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    // A false result from GetConnectionString stays in booReturn through to the
                    // return, even when the query itself succeeds.
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spSelect1PlannedPeriod";
                    cmd.CommandText = strProcedure;
                    // The procedure receives the key as @lngPK, so the parameter name has to match
                    // the procedure's declaration.
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    cmd.Connection = lcnn;

                    lcnn.Open();
                    // DataTable.Load merges into rows already in the table, so a table passed in
                    // with rows is never seen as empty here.
                    rdtPlannedPeriod.Load(cmd.ExecuteReader());
                    //see if any rows were returned
                    if (rdtPlannedPeriod.Rows.Count == 0)
                    {
                        booReturn = false;
                    }
                    // Close is only reached on success; an exception leaves before this line.
                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    // Rethrows to the caller, so the false set on the line above never reaches a
                    // return value.
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Method to call SP to return 0 or more data rows from the PlannedPeriod table
            /// </summary>
            /// <param name="rdtPlannedPeriod">Resulting PlannedPeriod data table</param>
            /// <returns>true if no error and returns row(s) otherwise false</returns>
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
            public Boolean SelectRows(ref DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
            {
                // True on return means the connection lookup succeeded and the table holds at
                // least one row.
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spSelectAllPlannedPeriod";
                    cmd.CommandText = strProcedure;
                    cmd.Connection = lcnn;

                    lcnn.Open();
                    // Rows already in the supplied table are kept and merged with the returned
                    // rows, and they count toward the empty check below.
                    rdtPlannedPeriod.Load(cmd.ExecuteReader());
                    //see if any rows were returned
                    if (rdtPlannedPeriod.Rows.Count == 0)
                    {
                        // An empty PlannedPeriod table gives false with no exception, so callers
                        // cannot tell it apart from a failed connection lookup by the result
                        // alone.
                        booReturn = false;
                    }
                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Method to call SP to delete 1 data row from the PlannedPeriod table for the supplied data row PK
            /// </summary>
            /// <param name="vintPK">Data row PK</param>
            /// <returns>true if no error and deleted row otherwise false</returns>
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
            public Boolean DeleteRow(int vintPK)
            {
                // True on return means the connection lookup succeeded and the procedure reported
                // at least one affected row.
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";
                int intRowsFound = 0;

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spDelete1PlannedPeriod";
                    cmd.CommandText = strProcedure;
                    // The key is sent as @lngPK, matching the select-by-key call.
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    cmd.Connection = lcnn;

                    lcnn.Open();

                    // ExecuteNonQuery returns -1 when the procedure suppresses row counts, and -1
                    // does not trip the zero check, so that case reports true.
                    intRowsFound = cmd.ExecuteNonQuery();
                    // Zero rows affected covers a key that does not exist, giving false with no
                    // exception.
                    if (intRowsFound == 0)
                    {
                        booReturn = false;
                    }

                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Method to call SP to delete all data rows from the PlannedPeriod table
            /// </summary>
            /// <returns>true if no error and deleted row otherwise false</returns>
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
            public Boolean DeleteRows()
            {
                // Removes every PlannedPeriod row in one call with no key or filter.
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";
                int intRowsFound = 0;

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spDeleteAllPlannedPeriod";
                    cmd.CommandText = strProcedure;
                    cmd.Connection = lcnn;

                    lcnn.Open();

                    // Row counts follow the same rule as DeleteRow: -1 from a procedure that
                    // suppresses counts is treated as success.
                    intRowsFound = cmd.ExecuteNonQuery();
                    // Deleting from an already empty table returns false, even though nothing went
                    // wrong.
                    if (intRowsFound == 0)
                    {
                        booReturn = false;
                    }

                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Method to call SP to add 1 data row to the PlannedPeriod table for the supplied data row
            /// </summary>
            /// <param name="vdrPlannedPeriod">Data row to add</param>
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
            public Boolean InsertRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted)
            {
                // The new key comes back through rintPKRowJustInserted; the Boolean result is true
                // whenever no exception is thrown.
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";
                // Created per call, and fills the command from the row using the Insert rules,
                // which send no @lngPK.
                clsDALPlannedPeriodParameter objDALPlannedPeriodParameter = new clsDALPlannedPeriodParameter();

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spInsertPlannedPeriod";
                    cmd.CommandText = strProcedure;
                    // Parameters are added before the connection is attached; SetParameter only
                    // touches the parameter collection.
                    objDALPlannedPeriodParameter.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Insert);
                    cmd.Connection = lcnn;

                    lcnn.Open();

                    // The procedure must return the new key as an int in the first column of the
                    // first row. A null or a differently typed value makes the cast throw.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar(); 

                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Overloaded method to call SP to add 1 data row to the PlannedPeriod table for the supplied data row
            /// </summary>
            /// <param name="vdrPlannedPeriod">Data row to add</param>
            /// <param name="rcnn">An open SQL connection</param>
            /// <param name="rtrn">An active SQL transaction</param>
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
            public Boolean InsertRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
            {
                // Transaction overload: the caller owns rcnn and rtrn, which must already be open
                // and active, and this method neither opens, commits nor closes them.
                Boolean booReturn = true;
                String strProcedure = "";
                clsDALPlannedPeriodParameter objDALPlannedPeriodParameter = new clsDALPlannedPeriodParameter();

                try
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spInsertPlannedPeriod";
                    cmd.CommandText = strProcedure;
                    objDALPlannedPeriodParameter.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Insert);
                    cmd.Connection = rcnn;
                    // The command must join the caller's transaction; a command on a connection
                    // with a pending transaction and no Transaction set is rejected by SqlClient.
                    cmd.Transaction = rtrn;

                    // Same int-key contract as the standalone insert. The insert is only final
                    // when the caller commits rtrn.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Method to call SP to update 1 data row in the PlannedPeriod table for the supplied data row
            /// </summary>
            /// <param name="vdrPlannedPeriod">Data row to update</param>
            /// <returns>true if no error and updated row otherwise false</returns>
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
            public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod)
            {
                // True on return means the procedure reported affected rows; a row whose key no
                // longer exists gives false.
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";
                int intRowsUpdated = 0;
                clsDALPlannedPeriodParameter objDALPlannedPeriodParameter = new clsDALPlannedPeriodParameter();

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spUpdatePlannedPeriod";
                    cmd.CommandText = strProcedure;
                    // The Update operation adds @lngPK from the row's primary key ahead of the
                    // data fields.
                    objDALPlannedPeriodParameter.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Update);
                    cmd.Connection = lcnn;

                    lcnn.Open();

                    intRowsUpdated = cmd.ExecuteNonQuery();
                    // Zero rows updated is reported as false rather than thrown, so the caller
                    // must check the result to detect a missing row.
                    if (intRowsUpdated == 0)
                    {
                        booReturn = false;
                    }

                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }

            /// <summary>
            /// Overloaded method to call SP to update 1 data row in the PlannedPeriod table for the supplied data row
            /// </summary>
            /// <param name="vdrPlannedPeriod">Data row to update</param>
            /// <param name="rcnn">An open SQL connection</param>
            /// <param name="rtrn">An active SQL transaction</param>
            /// <returns>true if no error and updated row otherwise false</returns>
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
            public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
            {
                // Transaction overload of UpdateRow: the connection and transaction stay the
                // caller's to commit or roll back and close.
                Boolean booReturn = true;
                String strProcedure = "";
                int intRowsUpdated = 0;
                clsDALPlannedPeriodParameter objDALPlannedPeriodParameter = new clsDALPlannedPeriodParameter();

                try
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spUpdatePlannedPeriod";
                    cmd.CommandText = strProcedure;
                    objDALPlannedPeriodParameter.SetParameter(ref cmd, vdrPlannedPeriod, clsEnum.enmSQLOperation.Update);
                    cmd.Connection = rcnn;
                    cmd.Transaction = rtrn;

                    // The row count is read inside the caller's transaction, so a later rollback
                    // can undo an update that returned true here.
                    intRowsUpdated = cmd.ExecuteNonQuery();
                    if (intRowsUpdated == 0)
                    {
                        booReturn = false;
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }
            /// <summary>
            /// Loads every PlannedPeriod row whose PlannedResource foreign key equals vintFK. False
            /// means none matched, or existing rows were absent and nothing was returned.
            /// </summary>
            public Boolean SelectByFKPlannedResource(int vintFK, ref DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
            {
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spSelectByFKForPlannedPeriodByPlannedResource";
                    cmd.CommandText = strProcedure;
                    // Sent as @lngFK, not @lngPK, to match the by-foreign-key procedures.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = lcnn;

                    lcnn.Open();
                    // As in SelectRow, rows are merged into any rows already in the supplied
                    // table.
                    rdtPlannedPeriod.Load(cmd.ExecuteReader());
                    //see if any rows were returned
                    if (rdtPlannedPeriod.Rows.Count == 0)
                    {
                        booReturn = false;
                    }
                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }
            /// <summary>
            /// Deletes all PlannedPeriod rows for one PlannedResource key; returns false when the
            /// resource had none.
            /// </summary>
            public Boolean DeleteByFKPlannedResource(int vintFK)
            {
                Boolean booReturn = true;
                String strProcedure = "";
                String strConnectionString = "";
                int intRowsFound = 0;

                try
                {
                    clsConnection objConnection = new clsConnection();
                    booReturn = objConnection.GetConnectionString(ref strConnectionString);

                    using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                    {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcedure = "spDeleteByFKForPlannedPeriodByPlannedResource";
                    cmd.CommandText = strProcedure;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = lcnn;

                    lcnn.Open();
                    // A resource with no periods returns false without an exception, so callers
                    // deleting defensively should not treat false as an error.
                    intRowsFound = cmd.ExecuteNonQuery();
                    if (intRowsFound == 0)
                    {
                        booReturn = false;
                    }

                    lcnn.Close();
                    }

                }
                catch (SqlException odbE)
                {
                    booReturn = false;
                    throw odbE;
                }
                catch (Exception oExc)
                {
                    booReturn = false;
                    throw oExc;
                }
                return booReturn;
            }
        }
    }
