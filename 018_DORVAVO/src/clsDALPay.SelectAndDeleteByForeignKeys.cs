/*
 * Reads and removes tblPay rows through SQL Server stored procedures, with one public method per
 * procedure and one key value per call. Select methods load the procedure's result set into a
 * dstPay.tblPayDataTable that the caller passes by reference. Delete methods run a procedure and
 * check how many rows it affected. Each method builds a new clsConnection, takes the connection
 * string it writes into a local string, and opens its own SqlConnection, so calls share no state
 * and can run in any order. A false return means an empty outcome or a false report from
 * GetConnectionString, while exceptions are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using System.Data.SqlTypes;


namespace DORVAVO
{
    public partial class clsDALPay
    {
        /// <summary>
        /// Method: SelectByFKLUTaxYear
        /// Role: select row by FK LUTaxYear
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // The flag starts true but is replaced at once by GetConnectionString's result, and
            // after that it can only drop to false. So true comes back only when that call
            // reported true and the table ends up holding at least one row.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                // GetConnectionString writes into strERROR through the ref argument, and that text
                // is what the SqlConnection below is built with, so it acts as the connection
                // string here.
                blnRtn = cX.GetConnectionString(ref strERROR);
                // The using block disposes the connection on every exit, so it is released even
                // when Open, ExecuteReader or Load throws before cn.Close is reached.
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // With CommandType.StoredProcedure, CommandText is read as a procedure name
                    // and parameters are bound by name, so "@lngFK" must match the procedure's own
                    // parameter.
                    strSQL = "spSelectByFKForPayByLUTaxYear";
                
                    cm.CommandText = strSQL;
                    // vintFK goes out as a 32-bit SqlDbType.Int, and the int signature already
                    // keeps it inside that range.
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    // The connection has to be open before ExecuteReader runs, because
                    // ExecuteReader throws on a closed connection.
                    cn.Open();

                    // DataTable.Load adds the reader's rows to whatever rdtPay already holds
                    // instead of replacing them. When the table has a primary key, an incoming row
                    // whose key is already present updates that row instead of adding a second
                    // one.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Rows.Count covers the whole table after Load. An empty table and a key
                    // matching 2 rows gives 2 and leaves the flag as it was. An empty table and no
                    // match gives 0 and false. A table that already held rows never reaches 0.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // Errors raised by the server or the client library arrive as SqlException and
                    // are passed on to the caller, so this method never reports them through its
                    // return value.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    // Any other exception is rethrown the same way, such as a ConstraintException
                    // from Load when incoming rows break a constraint of the typed table.
                    // GetErrors only gathers the rows of rdtPay that are flagged with row errors.
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                // This line is reached only on the normal path, where the flag combines
                // GetConnectionString's report with the row-count check.
                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKLUPayFrequency
        /// Role: select row by FK LUPayFrequency
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Follows the same steps as SelectByFKLUTaxYear with a different procedure. The flag
            // takes GetConnectionString's report, only an empty table lowers it, and exceptions go
            // back to the caller.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // Among the int-keyed selects only the procedure name differs, so the
                    // procedure alone decides which rows the key picks out.
                    strSQL = "spSelectByFKForPayByLUPayFrequency";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Rows are appended to rdtPay. A caller that reuses one table across several
                    // of these methods therefore gets the combined rows, with primary-key matches
                    // updated in place.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // If rdtPay held rows before this call, it cannot count 0 here, so false means
                    // "no rows found" only when the table came in empty.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // A server error is rethrown, so the caller receives the SqlException and
                    // never a false return.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKLUNICode
        /// Role: select row by FK LUNICode
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Uses the same connect, execute, load and count sequence as the other int-keyed
            // selects, with its own procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                // A fresh clsConnection is made on every call, and no connection outlives the
                // using block.
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForPayByLUNICode";
                
                    cm.CommandText = strSQL;
                    // A vintFK of 0 or a negative number is sent unchanged. Whatever the procedure
                    // returns for it, possibly nothing, decides the result.
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Load reads the reader through before the count check runs, while the
                    // connection is still open.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Example: rdtPay is empty on entry and the procedure returns 5 rows, so Count
                    // is 5 and the flag keeps GetConnectionString's value.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    // Exceptions that are not SqlException, including ones thrown while filling
                    // the typed table, are rethrown after the table's error rows are gathered.
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKLUPaymentMethod
        /// Role: select row by FK LUPaymentMethod
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same pattern again: connect, run the named procedure with one int key, load the
            // rows, then test the row count.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // The procedure named here is the only thing that selects which rows come
                    // back.
                    strSQL = "spSelectByFKForPayByLUPaymentMethod";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // The reader can only be read while the connection is open, which is why Load
                    // sits inside the using block ahead of Close.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Zero rows after Load gives false. That is not an error signal, because
                    // errors surface as exceptions instead.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // The SqlException propagates, and the caller's rdtPay keeps any rows already
                    // loaded before the failure point.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKPayBackProcessFirst
        /// Role: select row by FK PayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Works like the other int-keyed selects. The flag reflects GetConnectionString and
            // then whether rdtPay holds any rows after loading.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // The int key is handed to this procedure, and its result set alone defines
                    // what gets loaded.
                    strSQL = "spSelectByFKForPayByPayBackProcessFirst";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // New rows are merged into the caller's table, which the ref parameter lets
                    // the method fill in place.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Example: rdtPay arrives with 1 row and the procedure returns none, so Count
                    // is 1 and the method still returns true.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // Database errors are rethrown unchanged in type, and the return below is
                    // skipped.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKPayBackProcessPrevious
        /// Role: select row by FK PayBackProcessPrevious
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same flow as the preceding select methods, differing only in the procedure called.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForPayByPayBackProcessPrevious";
                
                    cm.CommandText = strSQL;
                    // The key travels as SqlDbType.Int under "@lngFK", the parameter name shared
                    // by every int-keyed procedure here.
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Load both reads and merges, so duplicates by primary key are folded into
                    // existing rows.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Only a completely empty table after loading turns the result to false.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // Any SqlException raised while opening, executing or loading ends up with the
                    // caller.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKPayBackProcessNext
        /// Role: select row by FK PayBackProcessNext
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Follows the select pattern of the methods above with its own procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // Changing this name is the only edit needed to point the method at another
                    // procedure with the same int parameter.
                    strSQL = "spSelectByFKForPayByPayBackProcessNext";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // rdtPay must not be null, because Load is called on it directly.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // An empty result for this key gives false only if rdtPay was empty on entry.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // The exception is rethrown, so false is never returned for a database
                    // failure.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByFKRTILog
        /// Role: select row by FK RTILog
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same steps as the other int-keyed selects, keyed through this procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // The procedure receives the int key and returns the rows that are loaded
                    // below.
                    strSQL = "spSelectByFKForPayByRTILog";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Rows from the reader join any rows already present in rdtPay.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Example: a key matching nothing, with rdtPay empty beforehand, gives Count 0
                    // and a false return.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // Server errors are handed back to the caller as SqlException.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByWFKEmployee
        /// Role: select row by WFK Employee
        /// </summary>
        /// <param name="vlngWFK">long</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByWFKEmployee(Int64 vlngWFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Works like the int-keyed selects, but the key is a 64-bit Int64 instead of an int.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // This procedure takes the WFK key and returns the rows to load.
                    strSQL = "spSelectByWFKForPayByEmployee";
                
                    cm.CommandText = strSQL;
                    // The 64-bit key is sent as SqlDbType.BigInt under "@lngWFK", so the
                    // procedure's parameter must be a bigint of that name. The int @lngFK form
                    // would not carry values beyond the Int32 range.
                    cm.Parameters.Add("@lngWFK", System.Data.SqlDbType.BigInt).Value = vlngWFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Rows merge into rdtPay exactly as in the int-keyed selects.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // The count again includes any rows the table held before the call.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // A SqlException is rethrown, including one caused by a parameter name or type
                    // mismatch with the procedure.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectByWFKPortalRegistration
        /// Role: select row by WFK PortalRegistration
        /// </summary>
        /// <param name="vlngWFK">long</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectByWFKPortalRegistration(Int64 vlngWFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same 64-bit key flow as SelectByWFKEmployee, with its own procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectByWFKForPayByPortalRegistration";
                
                    cm.CommandText = strSQL;
                    // vlngWFK is passed as BigInt, so any Int64 value reaches the procedure
                    // unchanged.
                    cm.Parameters.Add("@lngWFK", System.Data.SqlDbType.BigInt).Value = vlngWFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Load merges rows by primary key into the caller's table.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // An empty table after loading is the only thing that lowers the flag here.
                    if (rdtPay.Rows.Count == 0)
                        {
                            blnRtn = false;
                        }
                        cn.Close();
                }
                }
                catch (SqlException ex)
                {
                    // Database errors propagate to the caller.
                    blnRtn = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    System.Data.DataRow[] rError = rdtPay.GetErrors();
                    blnRtn = false;
                    throw ex;
                }

                return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKEmployee
        /// Role: Delete by FK Employee 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKEmployee(int vintFK)
        {
            // The result begins as GetConnectionString's report and is lowered to false only when
            // the procedure reports 0 affected rows. Any exception is rethrown instead of being
            // returned.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                // strERROR receives the connection string through the ref argument and is used to
                // open the connection below.
                blnRtn = cX.GetConnectionString(ref strERROR);

                // Each delete opens and disposes its own connection, so no transaction spans
                // several delete calls.
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByEmployee";

                    cm.CommandText = strSQL;
                
                    // The int key goes to the procedure as SqlDbType.Int under "@lngFK".
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // ExecuteNonQuery returns the rows the procedure affected, so removing 3 rows
                    // gives 3 and leaves the result unchanged. Convert.ToInt32 passes the int
                    // through as is.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    // Only an exact 0 lowers the result. A -1, which ExecuteNonQuery returns when
                    // the server sends no row count, as under SET NOCOUNT ON, leaves it unchanged.
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // A failed delete surfaces as a rethrown SqlException, not as a false return.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // This line is reached only when no exception escaped, and it reports whether rows
            // were affected and the connection string was obtained.
            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKDivision
        /// Role: Delete by FK Division 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKDivision(int vintFK)
        {
            // Same delete flow as DeleteByFKEmployee: connect, execute, then check the
            // affected-row count.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    // The procedure named here decides which rows the int key removes.
                    strSQL = "spDeleteByFKForPayByDivision";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // The affected-row count, for example 2 when two rows are removed, keeps the
                    // result as it was.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        // A key that matches no rows leads here and yields false without any
                        // exception.
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Server-side errors, such as a constraint that blocks the delete, are rethrown as
                // SqlException.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKDepartment
        /// Role: Delete by FK Department 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKDepartment(int vintFK)
        {
            // Follows the shared delete pattern, and only the procedure differs.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByDepartment";

                    cm.CommandText = strSQL;
                
                    // Any int, including 0 or a negative value, is sent as is, and the procedure's
                    // count decides the result.
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // ExecuteNonQuery needs the open connection set up just above.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // SqlException is passed back to the caller unchanged in type.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKLocation
        /// Role: Delete by FK Location 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKLocation(int vintFK)
        {
            // Same delete steps as the methods above, using this procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByLocation";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // With 0 affected rows the method returns false, and any positive count keeps
                    // the earlier value.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Database errors reach the caller as exceptions and are never turned into false.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKLUTaxYear
        /// Role: Delete by FK LUTaxYear 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKLUTaxYear(int vintFK)
        {
            // Same delete flow, with the int key handed to its own procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByLUTaxYear";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // The count covers the rows the procedure affected, for example 4 for four
                    // deletions, which leaves the flag unchanged.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // The exception is rethrown after the flag is set, so the caller sees the failure
                // directly.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKLUPayFrequency
        /// Role: Delete by FK LUPayFrequency 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKLUPayFrequency(int vintFK)
        {
            // Another int-keyed delete built the same way as DeleteByFKEmployee.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByLUPayFrequency";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // A count of 0 for this key gives false, and a count above 0 leaves the result
                    // alone.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // SqlException propagates to the caller.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKLUNICode
        /// Role: Delete by FK LUNICode 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKLUNICode(int vintFK)
        {
            // Same connect, execute and count sequence as the other deletes.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByLUNICode";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // A negative count from ExecuteNonQuery is not 0 and so keeps the result as it
                    // was.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Database failures are rethrown rather than reported through the bool.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKLUPaymentMethod
        /// Role: Delete by FK LUPaymentMethod 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKLUPaymentMethod(int vintFK)
        {
            // The shared delete pattern, applied through this procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByLUPaymentMethod";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // Example: the procedure removes 1 row, so intCount is 1 and the method
                    // returns GetConnectionString's report.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Any SqlException goes back to the caller.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKPayBackProcessFirst
        /// Role: Delete by FK PayBackProcessFirst 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKPayBackProcessFirst(int vintFK)
        {
            // Same delete flow as the other int-keyed deletes.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByPayBackProcessFirst";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // If the procedure affects no rows, the test below turns the result to false.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Server errors are rethrown to the caller.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKPayBackProcessPrevious
        /// Role: Delete by FK PayBackProcessPrevious 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKPayBackProcessPrevious(int vintFK)
        {
            // Follows the shared delete steps with this procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByPayBackProcessPrevious";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // The affected-row count from ExecuteNonQuery is the only input to the check
                    // below.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // The failure reaches the caller as a rethrown SqlException.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKPayBackProcessNext
        /// Role: Delete by FK PayBackProcessNext 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKPayBackProcessNext(int vintFK)
        {
            // Same delete pattern, differing only in the procedure called.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByPayBackProcessNext";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // The count reflects what the procedure affected, and 0 becomes false below.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // SqlException is passed on rather than swallowed.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByFKRTILog
        /// Role: Delete by FK RTILog 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>bool</returns>
        public bool DeleteByFKRTILog(int vintFK)
        {
            // Another int-keyed delete following the same steps.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPayByRTILog";

                    cm.CommandText = strSQL;
                
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // Example: a key with no matching rows gives intCount 0 and a false return.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Database errors propagate to the caller.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByWFKEmployee
        /// Role: Delete by WFK Employee 
        /// </summary>
        /// <param name="vlngWFK">long</param>
        /// <returns>bool</returns>
        public bool DeleteByWFKEmployee(Int64 vlngWFK)
        {
            // Same delete flow as the int-keyed deletes, but keyed by a 64-bit Int64.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByWFKForPayByEmployee";

                    cm.CommandText = strSQL;
                
                    // The 64-bit key is sent as SqlDbType.BigInt under "@lngWFK", matching the WFK
                    // select procedures.
                    cm.Parameters.Add("@lngWFK", System.Data.SqlDbType.BigInt).Value = vlngWFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // Any positive count keeps the result, and exactly 0 turns it to false.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // A SqlException, including one from a parameter mismatch, is rethrown to the
                // caller.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: DeleteByWFKPortalRegistration
        /// Role: Delete by WFK PortalRegistration 
        /// </summary>
        /// <param name="vlngWFK">long</param>
        /// <returns>bool</returns>
        public bool DeleteByWFKPortalRegistration(Int64 vlngWFK)
        {
            // Same 64-bit key delete flow as DeleteByWFKEmployee, with its own procedure.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            int intCount = 0;
            
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);

                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spDeleteByWFKForPayByPortalRegistration";

                    cm.CommandText = strSQL;
                
                    // vlngWFK reaches the procedure unchanged as a BigInt.
                    cm.Parameters.Add("@lngWFK", System.Data.SqlDbType.BigInt).Value = vlngWFK;
                
                    cm.Connection = cn;
                    cn.Open();

                    // Example: 6 affected rows leave the result as set by GetConnectionString,
                    // while 0 makes it false.
                    intCount = Convert.ToInt32(cm.ExecuteNonQuery());
                    if (intCount == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }

            }
            catch (SqlException ex)
            {
                // Errors raised during the delete reach the caller as exceptions.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectPayForPayStatusNoneByFKEmployee
        /// Role: select row by FK employee 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectPayForPayStatusNoneByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same load-and-count flow as the select methods above. Which rows qualify for the
            // given int key is decided entirely by the procedure named below.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusNoneByFKEmployee";
                
                    cm.CommandText = strSQL;
                    // The key is sent as SqlDbType.Int under "@lngFK", the same parameter used by
                    // the other int-keyed selects.
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Rows are merged into rdtPay, so combining this call with another select on
                    // the same table keeps rows from both.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Only an empty table after loading lowers the result, so false means no
                    // matching rows only when rdtPay came in empty.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }
            }
            catch (SqlException ex)
            {
                // A SqlException is rethrown to the caller.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                System.Data.DataRow[] rError = rdtPay.GetErrors();
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectPayForPayStatusOpenedByFKEmployee
        /// Role: select row by FK employee 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectPayForPayStatusOpenedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same select flow as SelectPayForPayStatusNoneByFKEmployee, calling a different
            // procedure with the same int key.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenedByFKEmployee";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // The procedure's result set is appended to rdtPay, and primary-key matches
                    // update existing rows.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // Example: rdtPay is empty on entry and the procedure returns 2 rows, so Count
                    // is 2 and the result holds.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }
            }
            catch (SqlException ex)
            {
                // Database errors are rethrown and never turned into a false return.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                System.Data.DataRow[] rError = rdtPay.GetErrors();
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  
        /// <summary>
        /// Method: SelectPayForPayStatusOpenandPaidByFKEmployee
        /// Role: select row by FK employee 
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPay">Table data type dstPay.tblPayDataTable reference</param>
        /// <returns>bool</returns>
        public bool SelectPayForPayStatusOpenandPaidByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            // Same select flow again, and the rows come from the procedure named below.
            bool blnRtn = true;
            string strSQL = "";
            string strERROR = "";
            try
            {
                clsConnection cX = new clsConnection();
                blnRtn = cX.GetConnectionString(ref strERROR);
                using (SqlConnection cn = new SqlConnection(strERROR))
                {
                    SqlCommand cm = new SqlCommand();
                    cm.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKEmployee";
                
                    cm.CommandText = strSQL;
                    cm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                

                    cm.Connection = cn;
                    cn.Open();

                    // Load reads the whole result set while the connection is open, before the
                    // count check.
                    rdtPay.Load(cm.ExecuteReader());
               
                    // A table with no rows after loading gives false, and any row, including one
                    // present before the call, keeps the result.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                    cn.Close();
                }
            }
            catch (SqlException ex)
            {
                // SqlException goes back to the caller unchanged in type.
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Other exceptions, such as constraint failures while loading the typed table, are
                // rethrown after rdtPay's error rows are collected.
                System.Data.DataRow[] rError = rdtPay.GetErrors();
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
  

    }
}
