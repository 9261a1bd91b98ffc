/*
 * Fills a caller-supplied pay data table from SQL Server by running one stored procedure and
 * passing a single integer key as @lngFK. The methods are grouped by whether that key names an
 * employee, a division or a department, and the procedure name is the only thing that differs
 * between them. Every method takes the same path: it gets a connection string from clsConnection,
 * opens its own SqlConnection, executes the procedure, loads the result set into the table, and
 * reports whether the table holds any rows. No fields are shared, so the methods can be called in
 * any order and each call stands alone. Exceptions are rethrown to the caller rather than turned
 * into a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public partial class clsDALPay
    { 
        /// <summary>
        /// Runs spSelectPayForPayStatusClosedByFKEmployee with vintFK and loads its rows into
        /// rdtPay. The caller owns rdtPay and must pass a non-null table. The method returns false
        /// when rdtPay is empty after loading; otherwise it returns the result of
        /// GetConnectionString. Errors propagate as exceptions. Example: an empty table plus a
        /// procedure that yields 2 rows gives Count 2 and, when GetConnectionString reported true,
        /// a result of true.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                // The connection string comes back through the ref argument. The bool returned
                // here becomes the provisional result; on the success path the only later change
                // is a switch to false when the table ends up empty.
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                // The using block disposes the connection, which also closes it, when control
                // leaves the block. This happens even when ExecuteReader or Load throws and the
                // explicit Close below is skipped.
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    // With CommandType.StoredProcedure, CommandText is sent as a procedure name
                    // and parameters are bound by name, so the procedure must declare a parameter
                    // called @lngFK.
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusClosedByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    // vintFK is sent as a SQL int with no range check here. A key of 0 or a
                    // negative key goes through unchanged and yields whatever rows the procedure
                    // returns for it.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    // The connection must be open before ExecuteReader, which throws
                    // InvalidOperationException on a closed connection.
                    cnn.Open();
                    // DataTable.Load adds the reader's rows to whatever the table already holds.
                    // If the table defines a primary key, an incoming row with a matching key
                    // updates the existing row instead of adding a new one, so Count can grow by
                    // less than the number of rows read.
                    rdtPay.Load(cmd.ExecuteReader());
                    // The count covers every row in the table, not only the rows just read. For
                    // example, a table passed in with 4 rows still has Count 4 after a procedure
                    // that returns nothing, so the method returns true.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    // Closes the connection on the success path; disposal at the end of the using
                    // block would close it anyway.
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                // SqlException is caught ahead of the general handler because C# requires the more
                // specific type to come first. It covers server-side errors such as an unknown
                // procedure or a parameter the procedure does not declare, and it is rethrown, so
                // the caller sees the exception rather than a false result.
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                // DataTable.Load disables constraints while loading and re-enables them at the
                // end, which throws ConstraintException if rows violate them. GetErrors returns
                // the rows that carry an error, such as those flagged by that check, before the
                // exception is rethrown.
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            // Reached only when nothing threw. True means GetConnectionString reported success and
            // the table holds at least one row.
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSupersededByFKEmployee with the employee key. Because rdtPay
        /// is never cleared, calling this after another lookup on the same table leaves the earlier
        /// rows in place alongside the new ones, and the row-count test sees both.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                // A new SqlConnection object is built on each call. With ADO.NET pooling, which is
                // on unless the connection string turns it off, repeated calls with the same
                // string reuse pooled physical connections.
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSupersededByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        // Example: vintFK 17 with no matching rows, loaded into an empty table,
                        // leaves Count 0. The result is false even though the query itself ran
                        // without error.
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpChangedByFKEmployee for the employee key. A false
        /// result does not say whether the table was empty or GetConnectionString reported false,
        /// so a caller that needs the reason must inspect rdtPay.Rows.Count itself.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    // strSQL holds only the procedure name, never SQL text. No key value is
                    // concatenated into the command; vintFK travels only as the @lngFK parameter.
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            // By the time control reaches this catch, the using block inside the try has
	            // already disposed the connection, so the exception is rethrown without further
	            // cleanup.
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee. The parameter is
        /// passed by ref, so the method could replace the caller's table, but here it only fills
        /// the table passed in; the caller's variable still refers to the same object afterwards.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // Load consumes the first result set of the reader. If the procedure returns
                    // more than one result set, the later ones are not placed in rdtPay.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndPayParamChangedByFKEmployee with the employee key,
        /// under the same rules for rows, return value and exceptions as the other lookups.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                // If GetConnectionString reports false, execution still continues with whatever
                // string it left in strConnectionString. In that case the result stays false even
                // when rows load: false here followed by 3 loaded rows still returns false.
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedandBackProcessedByFKEmployee. Rows are read into
        /// rdtPay one by one, so a failure part-way through can leave some rows already in the
        /// caller's table when the exception reaches the caller.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // The reader stays tied to the open connection while Load runs. Load must
                    // finish before the Close below, because reading after the connection closes
                    // would fail.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee, the last of the
        /// employee-keyed lookups. It returns true only when rows are present and the connection
        /// string lookup succeeded.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // Example: GetConnectionString true with 1 row loaded gives true; true with 0
                    // rows gives false; false with any row count gives false.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                // Non-SQL failures reach this handler, for instance a ConstraintException from
                // Load or an InvalidOperationException from Open.
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }




        /// <summary>
        /// Runs spSelectPayForPayStatusNoneByFKDivision, the first of the lookups that treat vintFK
        /// as a division key. The C# side is the same as the employee version; only the procedure
        /// decides how the key is matched.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusNoneByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    // The parameter name stays @lngFK for division keys as well, so every
                    // procedure called from here must accept that same parameter name.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        // An empty result from a division that has no matching pay rows gives
                        // false here; that is an ordinary outcome, not an error, and nothing is
                        // thrown.
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedByFKDivision for the division key. To get only this
        /// call's rows, the caller must pass an empty table, because existing rows are kept and
        /// counted.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusOpenedByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // If rdtPay already holds rows with pending changes and a primary key, Load's
                    // default option keeps those local changes and updates only the original
                    // values of matching rows.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusOpenandPaidByFKDivision with the division key, filling
        /// rdtPay and returning false on an empty table.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // The whole result set is buffered into rdtPay before the method returns, so
                    // the caller can use the rows after the connection is closed.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusClosedByFKDivision, the division-keyed counterpart of the
        /// first employee lookup above.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusClosedByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // Example: division 5 whose procedure yields 12 rows into an empty table ends
                    // with Count 12 and a result of true, assuming GetConnectionString reported
                    // true.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSupersededByFKDivision with the division key.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                // clsConnection is created fresh on each call and used only to obtain the
                // connection string; nothing from it is kept after the method returns.
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSupersededByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpChangedByFKDivision with the division key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            // The server error text and number carried by the SqlException reach the caller
	            // unchanged, which is the only way a caller learns why the procedure failed.
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision with the division key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // Any exception from ExecuteReader occurs before Load starts, so rdtPay is
                    // left exactly as the caller passed it.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndPayParamChangedByFKDivision with the division key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndPayParamChangedByFKDivision" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                // This handler runs for anything that is not a SqlException, including failures
                // inside clsConnection before any connection exists.
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedandBackProcessedByFKDivision with the division key.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection conn = new clsConnection();
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusOpenedandBackProcessedByFKDivision";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // When the table is empty and has no columns, Load builds them from the
                    // reader's schema. When the table already has typed columns, incoming columns
                    // are matched to them by name.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLexc)
            {
                blnReturnValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                System.Data.DataRow[] dr = rdtPay.GetErrors();
                blnReturnValue = false;
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision, the last of the
        /// division-keyed lookups.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection conn = new clsConnection();
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // Example: a table passed in with 2 rows from an earlier division query, plus
                    // 0 rows from this procedure, gives Count 2 and a result of true.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLexc)
            {
                blnReturnValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                System.Data.DataRow[] dr = rdtPay.GetErrors();
                blnReturnValue = false;
                throw exc;
            }
            return blnReturnValue;
        }



        /// <summary>
        /// Runs spSelectPayForPayStatusNoneByFKDepartment, the first of the lookups that treat
        /// vintFK as a department key. As with the other groups, the stored procedure alone decides
        /// how that key filters the pay rows.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusNoneByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    // The key goes over as a four-byte SQL int, matching the C# int, so every int
                    // value fits without conversion.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusOpenedByFKDepartment with the department key.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusOpenedByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // Load reads the rows on the calling thread and blocks until the whole result
                    // set has been read; none of these methods has an asynchronous form.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusOpenandPaidByFKDepartment with the department key.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusOpenandPaidByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        // False here does not undo anything. The table keeps any rows it held
                        // before the call, and the caller receives the same table object.
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusClosedByFKDepartment with the department key.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusClosedByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            // Example: if spSelectPayForPayStatusClosedByFKDepartment does not exist on the
	            // server, ExecuteReader raises a SqlException, which surfaces here and is
	            // rethrown; no bool is returned.
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSupersededByFKDepartment with the department key.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSupersededByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // Because the table is filled in place through rdtPay, a caller that binds
                    // this table to a view sees the new rows once Load completes.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpChangedByFKDepartment with the department key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndEmpChangedByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // The empty-table test runs after Load, so it reflects the final contents,
                    // including any rows merged or updated by primary key.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            return blnReturnValue;
        }
        /// <summary>
        /// Runs spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment, the last of the
        /// department-keyed lookups. It follows the same contract: non-null table in, rows appended
        /// or merged, true only when rows exist and GetConnectionString succeeded, and exceptions
        /// rethrown.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturnValue = true;
            string strSQL = ""; 
            string strConnectionString = "";     

            try
            {              
                clsConnection conn = new clsConnection();               
                blnReturnValue = conn.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;               
                    strSQL = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment" ;                
                    cmd.CommandText = strSQL; 
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnReturnValue = false;
                    }
                    // Closing here returns the connection to the pool, when pooling is on, before
                    // the method's result is returned.
                    cnn.Close();
                }
            }           
            catch (SqlException SQLexc)
            {
                blnReturnValue = false; 
	            throw SQLexc;
            }
            catch (Exception exc)
            {               
                System.Data.DataRow [] dr = rdtPay.GetErrors();
                blnReturnValue = false;              
                throw exc;
            }
            // Example: GetConnectionString true and 6 department rows loaded gives true; the same
            // call on a department with no rows, using an empty table, gives false.
            return blnReturnValue;
        }
    }
}
