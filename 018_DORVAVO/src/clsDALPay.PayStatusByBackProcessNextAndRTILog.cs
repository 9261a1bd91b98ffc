/*
 * Runs a set of SQL Server stored procedures that each return pay rows for one integer key, and
 * loads the results into a typed pay table that the caller supplies. Every method takes the same
 * path: it reads a connection string through clsConnection, opens its own SqlConnection, sends the
 * key as the single Int parameter @lngFK, and loads the reader into the table. A method reports
 * success only when the connection string lookup returned true and the table holds rows
 * afterwards. The methods differ only in the procedure they name, and they are grouped in regions
 * by the key that procedure filters on. They share no fields, so they can be called in any order,
 * and any exception is passed back to the caller.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{

    public partial class clsDALPay
    {
        #region "Select - FKPayBackProcessPrevious"

        /// <summary>
        /// Fills rdtPay from
        /// spSelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious for key vintFK.
        /// rdtPay must be a non-null table owned by the caller. The method adds rows to that table
        /// and never assigns a new table to the reference. It returns false when the table is empty
        /// after loading, and it never returns normally after an exception.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            // Before any return, the initial true is replaced by the GetConnectionString result,
            // so the outcome depends on that call and on the row count.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                // The flag returned here is carried to the end. The query still runs when it is
                // false, and the method then returns false even if rows were loaded.
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                // Inside this block the name clsConnection means the SqlConnection declared here,
                // not the clsConnection class used just above. The using statement disposes the
                // connection on every exit, including when an exception skips the Close call.
                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    // With CommandType.StoredProcedure, CommandText is treated as a procedure
                    // name, and the parameter is bound by name rather than written into SQL text.
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious";

                    clsCommand.CommandText = strSQL;
                    // The key is sent as a SQL int named @lngFK, so the procedure must declare a
                    // parameter with exactly that name or SQL Server rejects the call. A C# int
                    // fits SqlDbType.Int exactly, so no conversion or overflow happens here.
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    // The command gets its connection on the line above, and ExecuteReader needs
                    // that connection open, so these steps must stay in this order.
                    clsConnection.Open();

                    // DataTable.Load adds the first result set to the rows rdtPay already holds
                    // and does not clear the table. If the table has a primary key, an incoming
                    // row whose key matches an existing row updates that row instead of being
                    // added.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    // The count covers the whole table, not only the rows just read. Example: the
                    // caller passes a table already holding 2 rows and the procedure returns none,
                    // so Rows.Count is 2 and the method can still return true. With an empty table
                    // and 3 returned rows, the count is 3 and the result is the
                    // GetConnectionString flag.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    // Closing here releases the connection before the using block ends. Disposal
                    // at the end of the block would close it as well.
                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                // Database failures arrive here, such as a missing procedure, a wrong parameter
                // name or an unreachable server. The exception goes back to the caller, so this
                // path never produces a false return.
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {  blnSuccess = false;
                // Failures outside SQL Server land here, such as a ConstraintException from Load
                // when incoming rows break the table's constraints. GetErrors returns the rows of
                // rdtPay that have a row error set.
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
               throw err;

            }
            // Reached only when no exception escaped. True means the connection string lookup
            // succeeded and the table holds at least one row.
            return blnSuccess;
        }

        /// <summary>
        /// Follows the same flow as the method above but runs
        /// spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious. Both
        /// methods in this region take the same kind of key, so a caller can pass one vintFK to
        /// each. If both load into one table, their rows combine and the row check counts both
        /// results.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            { 
                clsConnection clsThisConnection = new clsConnection();
                // Each call creates a fresh clsConnection and reads the connection string again,
                // so nothing is cached between methods or calls.
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    // Only this string differs from the method above. A misspelt procedure name
                    // shows up at run time as a SqlException, not at compile time.
                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // Zero rows gives false, the same value that a failed connection string lookup
                    // gives. Callers cannot tell these two cases apart from the return value
                    // alone.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                // Because the exception is rethrown, callers must handle exceptions as well as
                // check the returned bool.
                throw err;

            }
            return blnSuccess;
        }

        #endregion

        #region "Select - FKPayBackProcessNext"

        /// <summary>
        /// Runs spSelectPayForPayStatusNoneByFKPayBackProcessNext for key vintFK. Each procedure in
        /// this region has a counterpart for the same status in the FKRTILog region, differing only
        /// in the key suffix. The C# code of every method is identical apart from the procedure
        /// name, so a change to the call pattern has to be made in each method.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusNoneByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    // Parameters.Add with an explicit SqlDbType fixes the SQL type as int, so the
                    // procedure must accept an int and not a bigint or other type.
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // ExecuteReader uses default behaviour, so the reader stays bound to the open
                    // connection. Load reads the reader to the end of its first result set before
                    // Close runs, which is why the close comes after this line.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedByFKPayBackProcessNext for key vintFK, with the same
        /// return rules as the other methods: false for an empty table or a failed connection
        /// string lookup, and an exception for any error.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenedByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // Columns in the result that match rdtPay's columns by name are filled.
                    // Columns the table lacks may be added to the table by Load, so the shape of
                    // the procedure's result affects the table's schema.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenandPaidByFKPayBackProcessNext for key vintFK. A caller
        /// that reuses one table across several of these methods gets the union of their results,
        /// with rows that share a primary key merged.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // Rows loaded here keep the default LoadOption of DataTable.Load, which is
                    // PreserveChanges, so pending edits on matching rows already in rdtPay are not
                    // overwritten by the incoming values.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    // Example: if vintFK is 0 or names no record, the procedure typically returns
                    // no rows, and on an empty table the method returns false without raising an
                    // error.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusClosedByFKPayBackProcessNext for key vintFK. Exceptions from
        /// opening the connection, running the procedure or loading rows all propagate to the
        /// caller.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusClosedByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // If Load throws partway through, rows read before the failure can remain in
                    // rdtPay when the exception reaches the caller.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSupersededByFKPayBackProcessNext for key vintFK. As with the
        /// rest of the region, the only input is the key, and the only output is the rows added to
        /// rdtPay plus the bool result.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSupersededByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    // Open can throw if the connection string read earlier is empty or malformed,
                    // and that exception is handled by the catch blocks below.
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext for key vintFK. The
        /// bool says only whether rows are present; what the procedure selects is defined in the
        /// database, not here.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // Any row the procedure returns is accepted as is. No filtering, ordering or
                    // validation is applied on the C# side.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext for key
        /// vintFK, with the same connection, loading and error handling as the other methods.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // Because Rows.Count includes rows already in the table, callers that need
                    // this procedure's own result count should pass an empty table.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext for key
        /// vintFK. It opens and closes its own connection, so no transaction spans this call and
        /// the other methods.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // Each call reads from the database independently, so two calls made one after
                    // another can see different data if rows change between them.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext for key vintFK.
        /// It matches the first method in this file except for the key suffix in the procedure
        /// name.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // An empty result is reported through the return value and not as an
                    // exception. A caller that ignores the bool cannot tell nothing was found,
                    // other than by the table staying empty.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext for key
        /// vintFK, the last procedure in the FKPayBackProcessNext group.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                // The exception reaches the caller with rdtPay left as it was when the failure
                // happened.
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }
        #endregion

        #region "Select - FKRTILog"

        /// <summary>
        /// Runs spSelectPayForPayStatusNoneByFKRTILog for key vintFK. This region mirrors the
        /// FKPayBackProcessNext region status for status, but sends the key to procedures that
        /// filter on the RTILog key instead.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusNoneByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    // The parameter keeps the same name @lngFK as in the other regions, so every
                    // procedure in this file must declare its key under that name.
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // The same DataTable.Load rules apply here: rows are added to, or merged with,
                    // what rdtPay already holds.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedByFKRTILog for key vintFK, with the same return rules
        /// as the FKPayBackProcessNext version.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenedByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // Example: a fresh table and 1 returned row give a count of 1, so blnSuccess
                    // keeps the GetConnectionString flag and the method returns true when that
                    // lookup succeeded.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenandPaidByFKRTILog for key vintFK. Rows arrive in
        /// whatever order the procedure returns them.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    // Reached only after Load has finished reading, so the connection is no longer
                    // needed for the data now held in rdtPay.
                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusClosedByFKRTILog for key vintFK. The caller keeps ownership
        /// of rdtPay and of every row added to it.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusClosedByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    // A new connection is opened on every call. Repeated calls go through the
                    // connection pool that SqlClient keeps for identical connection strings.
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSupersededByFKRTILog for key vintFK, with the same flow and
        /// results as its FKPayBackProcessNext counterpart.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSupersededByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // The row check runs only after the reader has been fully loaded, so the count
                    // reflects the complete first result set.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpChangedByFKRTILog for key vintFK. Like every
        /// method here, it neither validates vintFK nor rejects negative or zero keys before
        /// calling the database.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // A procedure that returns several result sets contributes only the first one
                    // to rdtPay.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog for key vintFK, with the
        /// same handling of empty results and errors as the other methods.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                // A SqlException carries the server's error details, which the caller receives
                // through this rethrow.
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndPayParamChangedByFKRTILog for key vintFK. The
        /// returned bool and the filled table are the method's only effects on the caller.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // The zero check is the only condition in the method that sets a false result
                    // on its own, apart from the connection string flag and the catch blocks.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedandBackProcessedByFKRTILog for key vintFK. It matches
        /// the first method in this file except for the key it filters on.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    rdtPay.Load(clsCommand.ExecuteReader());

                    // As in the other methods, rows already present before the call count towards
                    // this check.
                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog for key vintFK, the
        /// last procedure of the FKRTILog group. It follows the same path of connection lookup,
        /// open, load, row check and close.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsThisConnection = new clsConnection();
                blnSuccess = clsThisConnection.GetConnectionString(ref strConnection);

                using (SqlConnection clsConnection = new SqlConnection(strConnection))
                {
                    SqlCommand clsCommand = new SqlCommand();
                    clsCommand.CommandType = System.Data.CommandType.StoredProcedure;

                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog";

                    clsCommand.CommandText = strSQL;
                    clsCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    clsCommand.Connection = clsConnection;
                    clsConnection.Open();

                    // Loading goes straight into the caller's table, so the caller sees the new
                    // rows as soon as the method returns.
                    rdtPay.Load(clsCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                        blnSuccess = false;

                    clsConnection.Close();
                }
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                // Reached for failures other than SqlException. Rows of rdtPay with errors are
                // read before the exception is passed back to the caller.
                System.Data.DataRow[] drRows = rdtPay.GetErrors();
                throw err;

            }
            return blnSuccess;
        }
        #endregion
    }
}
