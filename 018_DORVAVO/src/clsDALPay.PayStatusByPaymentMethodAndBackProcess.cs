/*
 * Loads pay rows into a typed table supplied by the caller, by running one of a set of stored
 * procedures that each take a single integer key. Every public method follows the same path: it
 * gets a connection string from clsConnection, opens a fresh SqlConnection, runs its named
 * procedure with the integer bound to @lngFK, and merges the reader's rows into the table with
 * DataTable.Load. The methods share no state and each opens and releases its own connection, so
 * they can be called in any order. The Boolean result is true only when GetConnectionString
 * returned true and the table holds at least one row afterwards. Database and load errors are
 * rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstPay;

namespace DORVAVO
{
    public partial class clsDALPay
    {
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod with vintFK and adds
        /// its rows to rdtPay. The table must already exist, because Load is called on it directly
        /// and the method never assigns a new instance. The ref modifier therefore only lets the
        /// caller see that same instance filled.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                // The connection-string result seeds the return value, so a false here lasts to
                // the end unless an exception intervenes. The later row check can only lower the
                // result, never raise it.
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    // StoredProcedure makes CommandText a procedure name, so ADO.NET sends the
                    // parameters by name rather than as inline SQL text.
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod";
                    cmd.CommandText = strSQL;
                    // The key is always sent as a SQL int named @lngFK, and every procedure in
                    // this class is called with this one name. A procedure declaring a different
                    // parameter name would reject the call with a SqlException.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    // Open happens only after the command is fully built. The using block disposes
                    // the connection even if Open, ExecuteReader or Load throws.
                    conn.Open();
                    // Load reads the reader's first result set into the existing table and keeps
                    // the rows already there. It merges rows by primary key when the table defines
                    // one and otherwise appends them.
                    rdtPay.Load(cmd.ExecuteReader());
                    // The count covers the whole table, not just rows from this call. Example: if
                    // rdtPay already held 2 rows and the procedure returns none, Rows.Count is 2
                    // and blnReturn keeps its earlier value. Only a table still empty after Load
                    // forces false.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    // Close releases the connection before the using block disposes it. When Load
                    // throws, this line is skipped and disposal alone closes the connection.
                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                // A SqlException from Open, ExecuteReader or Load is passed on to the caller, so a
                // failed query shows up as an exception, never as a false return.
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // Any other failure ends here, such as a constraint violation raised while Load
                // merges rows. GetErrors returns the table's rows that carry a row error, and then
                // the exception is rethrown.
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            // Reached only when no exception escaped. True means a connection string was obtained
            // and rdtPay is non-empty.
            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod. Load adds to
        /// rdtPay instead of replacing it, so running this after another method on the same table
        /// yields both results, and the return value reflects the combined table. Clear the table
        /// first to judge this procedure's rows alone.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    // If the typed table has a primary key, an incoming row whose key is already
                    // present updates that row instead of adding a second one. The count after
                    // this call can therefore be smaller than the rows returned plus the rows
                    // already held.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod. vintFK is
        /// passed through unchecked, so zero, negative or unknown keys reach the procedure as they
        /// are. With an empty table and no matching rows, the method returns false rather than
        /// throwing.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod";
                    cmd.CommandText = strSQL;
                    // Any C# int fits the SQL int type, since both are 32-bit signed, so binding
                    // the key cannot overflow.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod. A false result
        /// covers both an empty outcome and a false from GetConnectionString, so a caller that must
        /// tell them apart has to inspect rdtPay itself.
        /// </summary>
        public Boolean SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    // ExecuteReader is called without CommandBehavior.CloseConnection, so the
                    // reader does not close the connection on its own. Close and the using block
                    // handle that.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod, the last
        /// method using the ByFKLUPaymentMethod procedures. Example: vintFK 7, an empty table and a
        /// procedure returning 1 row leave rdtPay with 1 row, and the method returns true when the
        /// connection string was obtained.
        /// </summary>
        public Boolean SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                // A new connection per call means nothing, not even a transaction, is shared with
                // the other methods here. Separate calls may therefore see different data if it
                // changes between them.
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        public Boolean SelectPayForPayStatusNoneByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusNoneByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusOpenedByFKPayBackProcessFirst. Passing null for rdtPay
        /// makes Load throw a NullReferenceException. The general catch then calls GetErrors on the
        /// same null reference, so a NullReferenceException is what reaches the caller.
        /// </summary>
        public Boolean SelectPayForPayStatusOpenedByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenedByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst. No other thread may
        /// write to rdtPay while this runs, since DataTable does not support concurrent writes and
        /// Load changes it row by row.
        /// </summary>
        public Boolean SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    // Load's default option is PreserveChanges. So when a matching key arrives for
                    // a row the caller edited but has not accepted, the row keeps its current
                    // values and only its original values are refreshed.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusClosedByFKPayBackProcessFirst. The connection, parameter
        /// and load steps are the same as in the neighbouring methods; only the procedure name
        /// changes.
        /// </summary>
        public Boolean SelectPayForPayStatusClosedByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusClosedByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // Rows.Count includes rows marked Deleted but not yet accepted. A table
                    // holding only such rows still counts as non-empty and does not force false.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSupersededByFKPayBackProcessFirst. A result is returned
        /// only when no exception occurred, so either true or false means the procedure ran and any
        /// rows it produced were merged.
        /// </summary>
        public Boolean SelectPayForPayStatusSupersededByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSupersededByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                // The SqlException handler must stay ahead of the general one, because C# rejects
                // a catch for a derived type placed after a catch for its base type.
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst. It takes the
        /// same single int and fills the same table type as the ByFKLUPaymentMethod method of that
        /// name, so callers can switch between the two without changing arguments.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst. Example:
        /// rdtPay holds 2 rows from an earlier call and the procedure returns 3 rows with new keys.
        /// The table ends with 5 rows, and the method returns true if the connection string was
        /// obtained.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst. The
        /// connection string is fetched on every call through a new clsConnection, so this class
        /// caches no setting between calls.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                // If GetConnectionString reports false but still leaves a string that opens, the
                // query runs and fills rdtPay, yet the method returns false.
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst. A constraint
        /// clash while merging, such as a null in a column that disallows nulls, fails inside Load
        /// and is rethrown from the general catch.
        /// </summary>
        public Boolean SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst, the
        /// last method in the ByFKPayBackProcessFirst set. The data arrives through rdtPay, while
        /// the Boolean only reports whether rows are present.
        /// </summary>
        public Boolean SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusNoneByFKPayBackProcessPrevious, the first of the set whose
        /// procedures end in ByFKPayBackProcessPrevious. It mirrors the ByFKPayBackProcessFirst
        /// method of the same status name and differs only in the procedure called.
        /// </summary>
        public Boolean SelectPayForPayStatusNoneByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusNoneByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusOpenedByFKPayBackProcessPrevious. The connection stays open
        /// only for one procedure call and one Load, so holding the filled table keeps no database
        /// connection open.
        /// </summary>
        public Boolean SelectPayForPayStatusOpenedByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenedByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious. An empty result is
        /// not an error: rdtPay is left as it was, and false is returned only if the table was also
        /// empty before the call.
        /// </summary>
        public Boolean SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusClosedByFKPayBackProcessPrevious. No CommandTimeout is set,
        /// so SqlCommand's default of 30 seconds applies. A procedure that runs longer raises a
        /// SqlException, which is rethrown.
        /// </summary>
        public Boolean SelectPayForPayStatusClosedByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusClosedByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        public Boolean SelectPayForPayStatusSupersededByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSupersededByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    // Load consumes the whole first result set before Rows.Count is checked, so
                    // the count already includes every row this procedure produced.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious. Example: a
        /// cleared table and a procedure returning 0 rows give an empty rdtPay and false. The same
        /// call with 1 row returned gives true.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious. Its
        /// arguments, connection handling and return rules match every other method in this class,
        /// so a change to that shared pattern has to be made in each copy.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls spSelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious, the last
        /// method of the ByFKPayBackProcessPrevious set and of the class.
        /// </summary>
        public Boolean SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(int vintFK, ref tblPayDataTable rdtPay)
        {
            Boolean blnReturn = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnReturn = objConn.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = conn;
                    conn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        // Zero rows after Load is the only case that turns an earlier true into
                        // false. A table with any row, old or new, keeps the connection-string
                        // result.
                        blnReturn = false;
                    }

                    conn.Close();
                }
            }

            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                DataRow[] DataRows = rdtPay.GetErrors();
                blnReturn = false;
                throw ex;
            }

            // The caller gets back rdtPay still holding every row it gained, whether the result is
            // true or false.
            return blnReturn;
        }
    }
}
