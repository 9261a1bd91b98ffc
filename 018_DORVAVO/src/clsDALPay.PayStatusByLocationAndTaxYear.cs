/*
 * Fills a caller-supplied typed Pay data table from SQL Server stored procedures, one public
 * method per procedure, each filtering on a single integer key sent as @lngFK. Every method takes
 * the same path: get a connection string from clsConnection, open a SqlConnection, run the
 * procedure as a reader and load its rows into the table passed by ref. The result is true only
 * when the connection-string call reported success and the table holds at least one row
 * afterwards; database and other failures are rethrown rather than returned. These methods read or
 * write no fields, and each builds its own clsConnection, connection and command, so they can be
 * called in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Data Access Layer
    /// Supports: Table Pay
    /// </summary>
    public partial class clsDALPay
    {
        #region SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment
        /// <summary>
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Starts as true and is only ever lowered. Example: if GetConnectionString returns
            // true and the procedure yields 4 rows, the method returns true. With 0 rows it
            // returns false, and with 4 rows it also returns false when the connection-string call
            // reported failure.
            bool blnSuccess = true;
            string strProcedure = "";
            // Filled by reference inside clsConnection; this method never inspects the text it
            // receives.
            string strConnectionString = "";

            try
            {
                // A new clsConnection is created on every call, so nothing about the connection
                // source is cached between methods.
                clsConnection objConnection = new clsConnection();             
                // The boolean is stored but not checked. Execution goes on to open the connection
                // whatever it returns, and a false here can only carry through to the return
                // value.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                // The using block disposes the connection on every exit, including when Open,
                // ExecuteReader or Load throws. The explicit Close further down therefore only
                // matters on the normal path.
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    // StoredProcedure makes ADO.NET send CommandText as a procedure name and bind
                    // the named parameters, instead of running the text as a SQL batch.
                    objCommand.CommandType = CommandType.StoredProcedure;

                    strProcedure = "spSelectPayForPayStatusSavedAndPayParamChangedByFKDepartment";
                    objCommand.CommandText = strProcedure;
                    // The department key goes out as a 32-bit SQL int named @lngFK, and that name
                    // has to match the procedure's parameter. No range check is made, so zero or
                    // negative keys reach the server unchanged.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    // Open has to come before ExecuteReader, which throws on a closed connection.
                    objConn.Open();
                    // Load adds the reader's rows to the caller's table rather than replacing its
                    // contents. The table is not cleared first, so rows left from an earlier call
                    // stay in it.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // Counts every row in the table, not just the ones this call added. A table
                    // passed in with 3 rows and a procedure that returns 0 still gives 3, and the
                    // method returns true.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    // Closes before the using block disposes the connection; with SqlClient's
                    // default pooling this hands the physical connection back to the pool.
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                // SqlException covers server errors, failed logins and command timeouts, which
                // default to 30 seconds. This catch must stay above the general Exception catch,
                // because C# rejects a more specific catch placed after a general one.
                blnSuccess = false;
                // The exception propagates, so on this path the caller receives no boolean at all.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                // Any failure that is not a SqlException ends here, for example an
                // InvalidOperationException from Open or a DataException raised while Load fills
                // the rows.
                blnSuccess = false;
                throw exception;
            }
                        
            // Reached only when nothing threw, so false here means an empty table or a failed
            // connection-string lookup, never an exception.
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenedandBackProcessedByFKDepartment
        /// <summary>
        /// SelectPayForPayStatusOpenedandBackProcessedByFKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKDepartment(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Same success rule as the rest of the file: true needs both a successful
            // connection-string lookup and at least one row in the table after loading.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The lookup's result only affects the return value; whatever string it produced
                // is used for the connection below.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    // The command is built fresh and tied to this call's own connection.
                    // Concurrent calls therefore share no command or parameter objects.
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The name is sent to SQL Server as written. If no procedure by that name
                    // exists, ExecuteReader raises a SqlException, which lands in the first catch.
                    strProcedure = "spSelectPayForPayStatusOpenedandBackProcessedByFKDepartment";
                    objCommand.CommandText = strProcedure;
                    // The department key is the only filter; this method differs from its
                    // neighbours only in which procedure receives the key.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Load builds rows that follow the typed table's own columns from what the
                    // reader returns.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // An empty result lowers the return value without raising anything, so callers
                    // can tell "no matching rows" apart from a database failure, which arrives as
                    // an exception.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                // Rethrown to the caller; the connection has already been disposed by the using
                // block while the exception unwound.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                // Rethrown after the table's error rows are read; the caller still holds its own
                // reference to the table and can inspect it.
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment
        /// <summary>
        /// SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Tracks the outcome: lowered by a failed connection-string lookup or by an empty
            // table, otherwise left true.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // Because the result is not acted on here, a failed lookup still leads to an
                // attempt to open a connection with whatever string was returned.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                // Scopes the connection to this call only; nothing opened here outlives the
                // method.
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Same shape as the other department readers; only this procedure name
                    // differs, so the rows returned depend entirely on the procedure's own filter.
                    strProcedure = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment";
                    objCommand.CommandText = strProcedure;
                    // Sends the department key; the procedure decides which pay rows match it.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // If the typed table defines a primary key, Load merges rows with matching
                    // keys instead of adding them, using the default LoadOption.PreserveChanges.
                    // Rows.Count can then grow by fewer rows than the procedure returned.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // Tests the whole table after loading, so rows a caller placed in it before
                    // the call count toward success.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                // Setting the flag has no effect on the caller, because the throw that follows
                // leaves the method before the return.
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            // Returns the flag to the caller, while the loaded rows reach the caller through the
            // table it passed in.
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusNoneByFKLocation
        /// <summary>
        /// SelectPayForPayStatusNoneByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusNoneByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // The location readers below follow the same pattern as the department ones, with only
            // the procedure name changing.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                // Each call asks clsConnection afresh, so a change in what it returns takes effect
                // on the next call without any reset here.
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                // Disposal at the end of the block releases the connection even when the procedure
                // fails.
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Selects the location-filtered procedure for rows with no pay status; only
                    // the server-side procedure defines what that filter means.
                    strProcedure = "spSelectPayForPayStatusNoneByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // The location key is bound as @lngFK, the same parameter name every procedure
                    // in this file takes.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // The rows go into the caller's table instance; the ref is never reassigned
                    // here, so the caller sees the same object it passed.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // Zero rows after the load means false. This is the only check made on the
                    // data itself; column values are not validated.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                // Handles errors raised by SQL Server or the SqlClient provider; command timeouts
                // also arrive as SqlException.
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                // Reached for non-SQL failures such as an InvalidOperationException from the
                // provider or a constraint failure while rows are loaded.
                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenedByFKLocation
        /// <summary>
        /// SelectPayForPayStatusOpenedByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenedByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // True on entry; the only later changes lower it to false.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The string is passed by ref so clsConnection can fill it; this method just hands
                // it to the SqlConnection constructor.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    // Without CommandType.StoredProcedure the name would be run as a text batch,
                    // and the @lngFK parameter would not be bound as the procedure's argument.
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Procedure for opened pay rows by location.
                    strProcedure = "spSelectPayForPayStatusOpenedByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // Any int value is accepted here without checks, including 0.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    // Open happens only after the command is fully configured, so the connection
                    // is held for the shortest span the method needs.
                    objConn.Open();
                    // The reader is consumed by Load before the row count is examined, so the
                    // count below reflects the completed load.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // Example: a fresh empty table plus 2 returned rows gives a count of 2, so the
                    // method returns true as long as the connection lookup succeeded.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                // Catch order matters: as the more specific type, SqlException is matched here
                // before the general handler.
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                // Any exception other than SqlException passes through this block and is rethrown.
                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenandPaidByFKLocation
        /// <summary>
        /// SelectPayForPayStatusOpenandPaidByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenandPaidByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Success is judged after the load from the table's row count and the
            // connection-string result.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The returned flag overwrites the initial true, so everything after this point
                // can only keep or lower it.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    // Marks the text as a procedure name for ADO.NET.
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Procedure for rows that are open or paid, filtered by location.
                    strProcedure = "spSelectPayForPayStatusOpenandPaidByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // Binds the location key; its SQL type is fixed as Int whatever the procedure
                    // declares, so the server converts if the two differ.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Load appends into the caller's table, so calling this method twice with the
                    // same table accumulates rows from both calls.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // The count includes rows loaded by any earlier call on the same table, as
                    // noted above.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                // A failure in Open or ExecuteReader surfaces here before any rows are loaded.
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            // The caller receives both this flag and the filled table.
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusClosedByFKLocation
        /// <summary>
        /// SelectPayForPayStatusClosedByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusClosedByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Follows the same success rule: a successful lookup and a non-empty table.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                // Keeps the connection's lifetime inside this method even when an exception leaves
                // early.
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Procedure for closed pay rows by location.
                    strProcedure = "spSelectPayForPayStatusClosedByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // The single @lngFK parameter carries the location key.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows keep whatever row state Load assigns them, so callers should not assume
                    // they are marked Added.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // With a table that arrives already holding rows, this branch cannot run.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                // Propagates without any retry; a caller wanting a retry has to catch the
                // exception itself.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                // The general path also rethrows; neither catch swallows an exception.
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSupersededByFKLocation
        /// <summary>
        /// SelectPayForPayStatusSupersededByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSupersededByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // The flag stays true only while every step succeeds and rows are present.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                // Built per call and not disposed explicitly; the method keeps no reference to it
                // after the lookup.
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Procedure for superseded pay rows by location.
                    strProcedure = "spSelectPayForPayStatusSupersededByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // The parameter is added to a new command, so no value from a previous call
                    // can leak in.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows go straight into the caller's instance, which can be bound or read as
                    // soon as the method returns.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // Example: an empty table and 0 returned rows give a count of 0, so the method
                    // returns false even though no error occurred.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                // The caller sees the original SqlException type.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                // Any remaining exception goes back to the caller.
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSavedAndEmpChangedByFKLocation
        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpChangedByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Holds the result for the location query on saved pay rows.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // Whether the lookup succeeds decides the outcome together with the row count
                // below.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // Procedure named for saved pay rows whose employee data changed, filtered by
                    // location; the selection logic lives in the database.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpChangedByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // The location key becomes the procedure's only argument.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // The table must already exist; Load adds rows to it rather than creating a
                    // table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // A non-empty table is the only data condition for success.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                // Leaves the method; the return below is skipped.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                // Rethrown so the caller decides how to report the failure.
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation
        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Tracks success for the location query on saved rows where the employee's pay
            // frequency changed.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The connection string comes from clsConnection on each call.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for saved pay with a changed pay frequency, by location.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // The location key is passed as an int named @lngFK.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows accumulate in the caller's table across calls that reuse it.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // A zero count lowers the result to false.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                // A SQL timeout or server error is rethrown here.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            // True only if the lookup succeeded and rows are present.
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKLocation
        /// <summary>
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the location query on saved pay whose pay parameters changed.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The lookup's flag becomes the starting result.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for saved pay with changed pay parameters, by location.
                    strProcedure = "spSelectPayForPayStatusSavedAndPayParamChangedByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // Binds the location key as the only argument.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Load pulls every row the procedure returns before the count check runs.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // Rows already in the table before the call count toward this check.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenedandBackProcessedByFKLocation
        /// <summary>
        /// SelectPayForPayStatusOpenedandBackProcessedByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the location query on opened or back-processed pay.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for opened or back-processed pay rows, by location.
                    strProcedure = "spSelectPayForPayStatusOpenedandBackProcessedByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // The location key is sent as @lngFK.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // New rows are added to whatever the table already holds.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // False when the table ends up empty.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation
        /// <summary>
        /// SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the location query whose procedure name refers to the next pay
            // period and not advancing.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // This procedure's filter sits entirely on the server; this method only
                    // supplies the key.
                    strProcedure = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation";
                    objCommand.CommandText = strProcedure;
                    // Binds the location key.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // The rows are loaded into the caller's table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // An empty table yields false without an exception.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusNoneByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusNoneByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusNoneByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // The tax-year readers below mirror the location ones; only the procedure receiving
            // the key differs.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure for rows with no pay status, by tax year.
                    strProcedure = "spSelectPayForPayStatusNoneByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    // The tax-year key is bound as @lngFK, the same name the other procedures use.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows from this query add to any already in the table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // False when nothing is in the table after loading.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenedByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusOpenedByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenedByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on opened pay.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure for opened pay, by tax year.
                    strProcedure = "spSelectPayForPayStatusOpenedByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    // Passes the tax-year key as an int.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Load fills the caller's table from the reader.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // A table already holding rows makes this check pass regardless of what the
                    // query returned.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenandPaidByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusOpenandPaidByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenandPaidByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on open or paid rows.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure for open or paid pay, by tax year.
                    strProcedure = "spSelectPayForPayStatusOpenandPaidByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    // Binds the tax-year key.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows accumulate in the caller's table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusClosedByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusClosedByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusClosedByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on closed pay.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure for closed pay, by tax year.
                    strProcedure = "spSelectPayForPayStatusClosedByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    // Sends the tax-year key as @lngFK.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Adds the returned rows to the table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSupersededByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusSupersededByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSupersededByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on superseded pay.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure for superseded pay, by tax year.
                    strProcedure = "spSelectPayForPayStatusSupersededByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    // Binds the tax-year key as the only parameter.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows are added to the caller's table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on saved pay with changed employee data.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for saved pay with changed employee data, by tax year.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Load appends the procedure's rows to the table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on saved pay with a changed pay frequency.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for saved pay whose pay frequency changed, by tax year.
                    strProcedure = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Returned rows are added without clearing the table first.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on saved pay with changed pay parameters.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for saved pay with changed pay parameters, by tax year.
                    strProcedure = "spSelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // The procedure's rows are loaded into the caller's table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query on opened or back-processed pay.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for opened or back-processed pay, by tax year.
                    strProcedure = "spSelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Rows are added to the caller's table.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear
        /// <summary>
        /// SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the tax-year query whose procedure name refers to the next pay
            // period and not advancing.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The procedure named for the next pay period without advancing, by tax year.
                    strProcedure = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear";
                    objCommand.CommandText = strProcedure;
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Load fills the caller's table from this procedure's result.
                    rdtPay.Load(objCommand.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                throw exception;
            }
                        
            return blnSuccess;
        }
        #endregion

        #region SelectPayForPayStatusNoneByFKLUPayFrequency
        /// <summary>
        /// SelectPayForPayStatusNoneByFKLUPayFrequency
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool SelectPayForPayStatusNoneByFKLUPayFrequency(int vintFK,
                                                        ref Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Result flag for the pay-frequency query on rows with no pay status.
            bool blnSuccess = true;
            string strProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                    SqlCommand objCommand = new SqlCommand();
                    objCommand.CommandType = CommandType.StoredProcedure;

                    // The only procedure here filtered by a pay-frequency key; it selects rows
                    // with no pay status.
                    strProcedure = "spSelectPayForPayStatusNoneByFKLUPayFrequency";
                    objCommand.CommandText = strProcedure;
                    // The pay-frequency key is bound as @lngFK, the same parameter name every
                    // method in this file sends.
                    objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objCommand.Connection = objConn;
                    objConn.Open();
                    // Returned rows are added to whatever the caller's table already holds.
                    rdtPay.Load(objCommand.ExecuteReader());

                    // As elsewhere, the count covers all rows in the table, including earlier
                    // ones.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
            }
            catch(SqlException sqlException)
            {
                blnSuccess = false;
                // SQL errors from this query propagate to the caller unchanged in type.
                throw sqlException;
            }
            catch (Exception exception)
            {
                //check for errors in the dataset
                DataRow[] dtrRow = rdtPay.GetErrors();

                blnSuccess = false;
                // Non-SQL failures are rethrown as well, so neither catch hides an error.
                throw exception;
            }
                        
            // Reached only without an exception: true when the lookup succeeded and the table
            // holds rows.
            return blnSuccess;
        }
        #endregion
    }
}
