/*
 * Fetches pay rows from SQL Server stored procedures into a caller-supplied typed pay table, with
 * one public method per procedure, each keyed by a single integer passed as @lngFK. The methods
 * fall into groups by the lookup they filter on: pay frequency, NI code, payment method and pay
 * back process first. Within a group, each method calls a differently named status procedure, and
 * the filtering itself happens in the database, not here. Every method runs the same steps: get a
 * connection string from clsConnection, open a new SqlConnection, execute the procedure, load its
 * reader into the table and report false when the table ends up empty. No instance state is read
 * or written, so calls are independent and can come in any order, but a table the caller reuses
 * keeps gathering rows across calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    public partial class clsDALPay
    {
        /// <summary>
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Starts true and is then replaced by the GetConnectionString result; the empty-table
            // check below can force it to false, so a true return needs both a true from
            // GetConnectionString and at least one row in the table.
            bool blnFunctionEnd = true;
            // Holds the procedure name only long enough to hand it to CommandText below.
            string strSPName = "";
            // Filled through the ref argument of clsConnection.GetConnectionString before the
            // SqlConnection is built from it.
            string strConn = "";

            // Wraps connection setup, execution and loading, so any exception reaches one of the
            // two catch blocks below; this includes an ArgumentException from the SqlConnection
            // constructor on a malformed string.
            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                // The returned flag is stored but does not stop execution: the code goes on to
                // build the connection from whatever string was written, and the flag survives as
                // the result only if rows are loaded later.
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                // The using block disposes the connection when the block ends, including when
                // ExecuteReader or Load throws, so the explicit Close further down is reached only
                // on the success path.
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    // StoredProcedure makes ADO.NET treat CommandText as a procedure name and send
                    // the parameters by name, rather than parsing the text as a SQL batch.
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndPayParamChangedByLUPayFrequency";
                    // This procedure name must exist in the target database; if it does not,
                    // ExecuteReader raises a SqlException, which is caught and rethrown below.
                    command.CommandText = strSPName;

                    // The parameter is declared as Int, SQL Server's 32-bit type, which matches
                    // Int32 vintFK, so any value from int.MinValue to int.MaxValue passes without
                    // conversion. The procedure must declare a parameter named @lngFK or the call
                    // fails.
                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    // The connection must be open before ExecuteReader runs; calling ExecuteReader
                    // on a closed connection throws InvalidOperationException.
                    connection.Open();

                    // DataTable.Load consumes the reader's first result set and adds its rows to
                    // the existing table rather than clearing it. When the table has a primary
                    // key, an incoming row whose key is already present updates that row instead
                    // of adding a second one.
                    rdtPay.Load(command.ExecuteReader());

                    // The count covers every row in the table, not just those loaded now. Example:
                    // a table passed in with 2 rows and a procedure returning none gives a count
                    // of 2 and leaves the flag as it was, while an empty table and no rows gives 0
                    // and a false result.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    // Closing here releases the connection straight after loading; disposal at the
                    // end of the using block would also close it.
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                // SqlException carries errors reported by the server, such as a missing procedure,
                // a wrong parameter or a lost connection. It must be caught before the general
                // Exception handler, because C# rejects a general catch placed ahead of a more
                // specific one.
                blnFunctionEnd = false;
                // The same exception object is thrown on, so for database failures the caller
                // receives an exception rather than a false return.
                throw x;
            }
            catch (Exception x)
            {
                // Any other exception, such as an ArgumentException from a malformed connection
                // string or an InvalidOperationException from the command, ends up here and is
                // passed on in the same way.
                blnFunctionEnd = false;
                throw x;
            }
            // Reached only when no exception occurred: the result is true when GetConnectionString
            // reported true and the table holds at least one row, and false otherwise.
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Follows the same steps as the method above; only the procedure differs, so the rows
            // returned depend on how spSelectPayForPayStatusOpenedandBackProcessedByLUPayFrequency
            // filters on the pay frequency key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenedandBackProcessedByLUPayFrequency";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // Passing null for rdtPay makes this line throw NullReferenceException after
                    // the procedure has already run; the general catch block rethrows it, so
                    // callers must supply a created table.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            // A false result can mean either no matching rows or a false from GetConnectionString;
            // the table's row count tells the two apart only if the table was empty before the
            // call.
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Selects by pay frequency like the two methods before it, through the procedure named
            // for the next pay period that is not an advance period; the filtering logic sits
            // entirely inside that procedure.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLUPayFrequency";
                    command.CommandText = strSPName;

                    // Because vintFK is a non-nullable Int32, the procedure always receives a
                    // value and never SQL NULL; a key of 0 or a negative number is sent unchanged
                    // and matches whatever rows the procedure selects for it.
                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // Reusing one table for this and the other pay frequency lookups adds each
                    // result to the same rows. Example: 3 rows from one call and 2 from another,
                    // with distinct primary keys, leave 5 rows in the table.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusNoneByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Begins the group whose method names tie the integer key to the NI code lookup; the
            // methods in this group differ only in the procedure they name, and how the key is
            // matched is up to each procedure.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusNoneByLUNICode";
                    command.CommandText = strSPName;

                    // Parameters.Add with a name and a SqlDbType returns the new SqlParameter,
                    // which is why Value can be set on the same line. Its direction defaults to
                    // input, so nothing is read back from the procedure.
                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    // Only the emptiness of the table is tested; the number of rows and their
                    // contents are left for the caller to read from rdtPay.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenedByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same pattern for the NI code key, calling the opened-status procedure. A caller that
            // needs rows of several statuses can call this method and its neighbours in turn with
            // the same table.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenedByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    // A new physical connection is not necessarily made per call: by default
                    // ADO.NET pools connections by connection string, so this Open can reuse a
                    // pooled connection released by an earlier method.
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                // The rethrown exception keeps its type and message, so callers can still tell a
                // SqlException from other failures and read its Number and Errors.
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenandPaidByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Runs the open-and-paid procedure for the NI code key; apart from that name, the
            // steps, the single @lngFK parameter and the true/false rule match the other methods
            // in this class.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenandPaidByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    // No CommandTimeout is set, so SqlCommand's default of 30 seconds applies; a
                    // procedure that runs longer fails with a SqlException, which the first catch
                    // block handles.
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            // Example: key 12 with an empty table, three rows returned and a true
            // connection-string result gives a Rows.Count of 3 and a true return; with zero rows
            // returned, the check sets the result to false.
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusClosedByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Calls the closed-status procedure keyed by NI code, following the same connect,
            // execute, load and check sequence.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusClosedByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // Load adds rows through the typed table, so any exception it raises while
                    // merging, for example from a column constraint in the dataset schema, is
                    // caught by the general handler and rethrown.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    // This Close comes after the row check, so the result flag is already decided
                    // before the connection is released.
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSupersededByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Loads rows from the superseded-status procedure for the NI code key into the
            // caller's table.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                // Each call owns its own connection and command and reads no instance field.
                // Separate calls can therefore run on separate threads, as long as they do not
                // write to the same DataTable, which is not safe for concurrent writes.
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSupersededByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            // A true result says only that rows are present; the rows themselves must still be
            // read from rdtPay, since nothing else is returned.
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Runs the saved-and-employee-changed procedure for the NI code key; its results land
            // in the same typed pay table as every other lookup here.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndEmpChangedByLUNICode";
                    command.CommandText = strSPName;

                    // The name @lngFK is the same for every procedure called in this class, so a
                    // procedure that declared its key under another name would fail at execution
                    // with a SqlException.
                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    // An empty result with a pre-filled table still returns true, because the
                    // check counts the rows already present before the load.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Selects rows for the NI code key through the
            // saved-and-employee-pay-frequency-changed procedure.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLUNICode";
                    // CommandText carries only the procedure name; with
                    // CommandType.StoredProcedure the parameters travel separately, so the key
                    // value is never spliced into SQL text.
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // Load leaves the table's existing rows in place, so when only this
                    // procedure's rows are wanted, clearing rdtPay first is the caller's job.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The pay-parameter-changed lookup for the NI code key: the NI code counterpart of the
            // first method in this class, which runs the same named status against the pay
            // frequency key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndPayParamChangedByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    // The connection is opened only after the command is fully built, so it stays
                    // open just for the execute and load steps.
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                // Errors from Open, ExecuteReader and Load are all rethrown from one of the two
                // handlers, so a call either returns a flag or throws.
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The opened-and-back-processed lookup keyed by NI code; it matches the pay frequency
            // version earlier in the class except for the procedure called.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenedandBackProcessedByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        // Example: key 4 with no matching rows and an empty table gives a count of
                        // 0, so the method returns false and the caller can skip reading the
                        // table.
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Last of the NI code group: runs the next-pay-period-not-advance procedure for the
            // given key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLUNICode";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    // Open throws SqlException if the server cannot be reached within the
                    // connection timeout; that exception reaches the first catch block just as
                    // execution errors do.
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusNoneByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Begins the group keyed by payment method; its methods mirror the NI code group one
            // for one, each calling the procedure of the same status name with the payment method
            // suffix.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusNoneByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // Results from different groups can share one table, for example payment
                    // method rows loaded after NI code rows. If the table has a primary key, a row
                    // returned by both calls is stored once rather than twice.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenedByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Loads opened-status rows for a payment method key into the caller's table.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenedByLUPaymentMethod";
                    // The procedure name is a literal, so renaming the procedure in the database
                    // means changing this string; nothing else in the method refers to it.
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Runs the open-and-paid procedure for the payment method key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenandPaidByLUPaymentMethod";
                    command.CommandText = strSPName;

                    // vintFK covers the full 32-bit signed range, which is exactly what
                    // SqlDbType.Int holds, so the argument and the parameter cannot overflow each
                    // other.
                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusClosedByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The closed-status lookup by payment method key, with the same result rule as the
            // rest.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusClosedByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // If the procedure returns more than one result set, Load reads only the first
                    // one into the table.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSupersededByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Loads superseded-status rows by payment method key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSupersededByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    // No transaction is begun on this connection, so the procedure runs as a
                    // standalone command.
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The saved-and-employee-changed lookup for the payment method key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndEmpChangedByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    // Rows.Count includes rows the table marks as deleted but has not yet
                    // accepted, so a table holding only such rows still counts as non-empty.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The saved-and-employee-pay-frequency-changed lookup by payment method key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                // A new clsConnection is created on each call and used only to obtain the
                // connection string.
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The payment method counterpart of the pay-parameter-changed lookups keyed by pay
            // frequency and NI code earlier in the class.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusSavedAndPayParamChangedByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // With Load's default option, newly added rows arrive in the Unchanged state,
                    // so the caller can later detect its own edits through the row states.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The opened-and-back-processed lookup by payment method key.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenedandBackProcessedByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // The reader comes from the command on this connection; closing the connection
                    // afterwards also ends any reader that is still open.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The next-pay-period-not-advance lookup by payment method key, last of that group.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLUPaymentMethod";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    // Example: key 9 with an empty table and one row returned gives a count of 1,
                    // so the flag keeps the connection-string result.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusNoneByFKPayBackProcessFirst
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKPayBackProcessFirst(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Starts the lookups keyed by pay back process first, here for the None status,
            // through its own procedure.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusNoneByPayBackProcessFirst";
                    command.CommandText = strSPName;

                    // The same @lngFK name and Int type are used here even though the key belongs
                    // to a different lookup, so the procedure alone defines what the number means.
                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            return blnFunctionEnd;
        }

        /// <summary>
        /// SelectPayForPayStatusOpenedByFKPayBackProcessFirst
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKPayBackProcessFirst(Int32 vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Loads opened-status rows for the pay back process first key; this is the last lookup
            // in the class.
            bool blnFunctionEnd = true;
            string strSPName = "";
            string strConn = "";

            try
            {
                //Connection creation
                clsConnection cls = new clsConnection();
                blnFunctionEnd = cls.GetConnectionString(ref strConn);
                using (SqlConnection connection = new SqlConnection(strConn))
                {
                    //Command creation
                    SqlCommand command = new SqlCommand();
                    command.CommandType = CommandType.StoredProcedure;

                    //Prepare Parameters
                    strSPName = "spSelectPayForPayStatusOpenedByPayBackProcessFirst";
                    command.CommandText = strSPName;

                    command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    //Execute stored procedure
                    command.Connection = connection;
                    connection.Open();

                    // As in every method here, the rows are added to rdtPay and left for the
                    // caller; this method does not sort or filter them or accept changes on them.
                    rdtPay.Load(command.ExecuteReader());

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnFunctionEnd = false;
                    }
                    connection.Close();
                }
            }

            //Error handling
            catch (System.Data.SqlClient.SqlException x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            catch (Exception x)
            {
                blnFunctionEnd = false;
                throw x;
            }
            // The result is false for an empty table or a false connection-string flag and true
            // otherwise; a call that ends in an exception never produces a return value.
            return blnFunctionEnd;
        }
    }
}
