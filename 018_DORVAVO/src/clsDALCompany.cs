/*
 * Wraps Company stored procedures in methods that open a new SqlConnection from the string
 * clsConnection supplies, run one SqlCommand of type StoredProcedure with parameters bound by
 * name, and close the connection. Select methods load rows into a table the caller supplies and
 * return false when that table ends up empty. Delete and update methods return false when zero
 * rows are reported. Insert methods hand back the new key through a ref int. InsertRow and
 * UpdateRow also have overloads that run on the caller's open connection and transaction, so
 * several writes can commit together. Errors are rethrown, never reported as a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen;

namespace DORVAVO
{
    /// <summary>
    /// The class has no fields. Every method builds its own clsConnection, SqlConnection and
    /// SqlCommand, so one instance can serve any number of calls in any order, and no call depends
    /// on an earlier one. The only state that outlives a call is what ends up in the ref table, in
    /// the ref key or in the database itself.
    /// </summary>
    public class clsDALCompany
    {
        /// <summary>
        /// Loads the rows spSelect1Company returns for the key vintPK into rdtCompany. The table is
        /// passed by ref but is never replaced; only its rows change, so the caller's reference
        /// still points at the same object afterwards. The method returns true when
        /// GetConnectionString reported true and the table holds at least one row after the load.
        /// Every failure is rethrown, so a false result never means an error happened.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // The flag starts as true, but GetConnectionString overwrites it before any query
            // runs, so this initial value never reaches the return.
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                // The bool from GetConnectionString becomes the provisional result. Later steps
                // can only lower it to false and never raise it, so a false here stays false even
                // when rows are found.
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                // StoredProcedure makes ADO.NET treat CommandText as a procedure name and send
                // each parameter by name. The parameter strings added below must therefore match
                // the names the procedure declares, character for character.
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1Company";
                cmd.CommandText = strSQL;
                // The key is sent as a SQL int under the name @lngPK. No range check is made here:
                // 0 or a negative key is passed through unchanged, and the outcome then depends
                // only on what the procedure returns.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                // ExecuteReader needs an open connection, so Open has to come after the command is
                // set up and before the reader is requested.
                cnn.Open();
                // DataTable.Load reads every result row and then closes the reader. It adds to
                // whatever rows rdtCompany already holds, merging by primary key where one is
                // defined, rather than clearing the table first.
                rdtCompany.Load(cmd.ExecuteReader());
                // The count covers the whole table, not only this call's rows. For example, a
                // table passed in with 2 rows and a key that returns nothing still has Count 2, so
                // the method returns true. Pass an empty table when the result must reflect this
                // lookup alone.
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            // Worked case: the connection-string flag is true, and the procedure returns one row
            // into an empty table. Count is 1, so the method returns true. With no matching row
            // Count is 0, the flag drops to false and false is returned.
            return blnRowFound;
        }
        /// <summary>
        /// Loads every row spSelectAllCompany returns into rdtCompany. No parameters are added, so
        /// the procedure is called with none and must not require any. The result follows the same
        /// rule as SelectRow: false only when the table is still empty after the load. Any failure
        /// is rethrown.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllCompany";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                // The whole result set is read into the table in memory before the count check
                // runs, so a large Company table is loaded in full on every call.
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1Company";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows affected as SQL Server reports it,
                // which can include rows touched by triggers. If the procedure turns row counting
                // off, the call returns -1, and because -1 is not 0 the method still reports
                // success.
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                // Only a count of exactly 0 counts as failure. One deleted row gives true, and so
                // would 3 if the procedure reports more affected rows.
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Runs spDeleteAllCompany with no parameters and returns whether any rows were reported
        /// affected. An already empty table gives 0 and therefore false, so a caller cannot use
        /// false alone to tell an empty table apart from a delete that removed nothing.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllCompany";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Inserts vdrCompany through spInsertCompany on a connection of its own and writes the new
        /// key into rintPKRowJustInserted. The row object is only read from here and is not added
        /// to any table; the key comes only from the value the procedure returns. No row-count
        /// check is made, so the method returns true whenever no exception occurs and the
        /// connection-string flag was true.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            // The parameter builder is created before the try, and it is the only source of
            // parameters for the insert command.
            clsDALCompanyParameter clsDALCompanyParameter = new clsDALCompanyParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompany";
                cmd.CommandText = strSQL;
                // SetParameter receives the command by ref, together with the row and the Insert
                // operation value. No parameters are added anywhere else in this method, so
                // everything spInsertCompany needs must come from this call, and the call must
                // happen before ExecuteScalar.
                clsDALCompanyParameter.SetParameter(ref cmd, vdrCompany, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row the procedure produces.
                // The cast unboxes that value as an int, so a null result or a value of another
                // numeric type throws. The catch then rethrows it, and rintPKRowJustInserted keeps
                // the value it had before the call.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Runs the same insert as the overload above, but on the caller's connection and
        /// transaction. rcnn must already be open and rtrn must have been started on it. Only the
        /// caller commits, rolls back and closes them: nothing here opens, closes or disposes
        /// either object, which is what lets several inserts and updates share one unit of work.
        /// The ref on rcnn and rtrn is never used to replace either object.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            clsDALCompanyParameter clsDALCompanyParameter = new clsDALCompanyParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompany";
                cmd.CommandText = strSQL;
                clsDALCompanyParameter.SetParameter(ref cmd, vdrCompany, clsEnum.enmSQLOperation.Insert);
                // No connection string is read here, so the connection-string flag plays no part
                // in the result. The method returns true whenever ExecuteScalar completes and the
                // cast succeeds.
                cmd.Connection = rcnn;
                // Setting Transaction is required, because SqlClient refuses to run a command on a
                // connection with a pending local transaction unless the command is enlisted in
                // that transaction.
                cmd.Transaction = rtrn;
                // The new key can be seen inside the transaction at once. If the caller later
                // rolls back, the key handed back no longer names a stored row.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Writes vdrCompany through spUpdateCompany on a connection of its own. SetParameter is
        /// called with the Update operation value instead of Insert, and that is where the
        /// parameter list for an update is decided. True means at least one row was reported
        /// changed. False means the server reported none, and it is returned as a value, not raised
        /// as an exception.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsUpdated = 0;
            clsDALCompanyParameter clsDALCompanyParameter = new clsDALCompanyParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompany";
                cmd.CommandText = strSQL;
                // The Update operation value is passed so the builder can produce the update form
                // of the parameters. Passing Insert here would send the insert form to an update
                // procedure.
                clsDALCompanyParameter.SetParameter(ref cmd, vdrCompany, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsUpdated = cmd.ExecuteNonQuery();
                // Example: an update that reports 1 affected row gives true, and a count of 0
                // gives false. As with the deletes, -1 from a procedure that suppresses row counts
                // is treated as success.
                if (intNumOfRowsUpdated == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional counterpart of UpdateRow: the same procedure and parameter builder, run on
        /// the caller's open connection inside rtrn. A false return rolls nothing back. The caller
        /// must use it to decide whether to go on, commit or roll back the transaction.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intNumOfRowsUpdated = 0;
            clsDALCompanyParameter clsDALCompanyParameter = new clsDALCompanyParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompany";
                cmd.CommandText = strSQL;
                clsDALCompanyParameter.SetParameter(ref cmd, vdrCompany, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // The count is taken inside the caller's transaction, so rows reported changed
                // here stay uncommitted until the caller commits.
                intNumOfRowsUpdated = cmd.ExecuteNonQuery();
                if (intNumOfRowsUpdated == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException)
            {
                blnSuccess = false;
                // A bare throw rethrows the caught exception with its original stack trace. The
                // transaction stays open, and what happens to it is left to the caller.
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        public bool SelectByFKBankAccount(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByBankAccount";
                cmd.CommandText = strSQL;
                // The key is sent as a SQL int, so the full Int32 range can be passed, including 0
                // and negative values, with no check made here.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByFKLUPayFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByLUPayFrequency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByLUBACSFileFormat returns for vintFK. There are
        /// two distinct outcomes to handle: a false return means the call succeeded but the table
        /// is still empty, while an exception means the command or connection failed, and no result
        /// is returned at all.
        /// </summary>
        public bool SelectByFKLUBACSFileFormat(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByLUBACSFileFormat";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByContact returns for vintFK. Reusing one table
        /// across calls makes the results pile up. For example, a first call that loads 2 rows
        /// followed by a call for a key that returns none still leaves Count at 2, so the second
        /// call returns true.
        /// </summary>
        public bool SelectByFKContact(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByContact";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load keeps the table's existing rows, and rows from this result that match an
                // existing primary key are merged into those rows rather than added a second time.
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByPayslipReport returns for vintFK. Each call
        /// creates and opens its own SqlConnection, so looping over many keys opens one connection
        /// per key. ADO.NET pooling, which is on unless the connection string turns it off, reuses
        /// the physical connections behind them.
        /// </summary>
        public bool SelectByFKPayslipReport(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByPayslipReport";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByTaxDistrict returns for vintFK. The ref on
        /// rdtCompany is never used to assign a new table. Passing the table without ref would
        /// behave the same here, because only its contents change.
        /// </summary>
        public bool SelectByFKTaxDistrict(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByTaxDistrict";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByFKSection(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyBySection";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByCompanyExtension returns for vintFK. As in every
        /// select here, the connection-string flag seeds the result, so a false flag together with
        /// a non-empty table still yields false.
        /// </summary>
        public bool SelectByFKCompanyExtension(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByCompanyExtension";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByRTILog returns for vintFK. The reader is fully
        /// consumed and closed by Load before the connection is closed, so no open reader outlives
        /// the call when it succeeds.
        /// </summary>
        public bool SelectByFKRTILog(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByRTILog";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByLUPaymentMethod returns for vintFK. A true result
        /// only says the table is not empty. To learn how many rows this key matched, compare
        /// Rows.Count before and after the call, or pass an empty table.
        /// </summary>
        public bool SelectByFKLUPaymentMethod(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByLUPaymentMethod";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByLUPensionSchemeType returns for vintFK. There is
        /// a separate method below for the AEPensionSchemeType key, with its own procedure. The two
        /// differ only in the procedure they name, so picking the wrong one sends the key to the
        /// wrong procedure without any error.
        /// </summary>
        public bool SelectByFKLUPensionSchemeType(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByLUPensionSchemeType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByLUNICode returns for vintFK into rdtCompany. The
        /// procedure's result columns must fit the typed tblCompany table, because Load places each
        /// reader column into the table column of the same name.
        /// </summary>
        public bool SelectByFKLUNICode(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByLUNICode";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByPensionFund returns for vintFK. An exception from
        /// Open, ExecuteReader or Load is caught and rethrown, so the caller sees the same
        /// exception type it would see without the try block.
        /// </summary>
        public bool SelectByFKPensionFund(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByPensionFund";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByFKContactBureau(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByContactBureau";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByAdditionDeductionForiegnTax returns for vintFK.
        /// The spelling in both the method name and the procedure name must be kept exactly as it
        /// is, because the procedure is looked up by that exact string.
        /// </summary>
        public bool SelectByFKAdditionDeductionForiegnTax(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByAdditionDeductionForiegnTax";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByFKAEPensionSchemeType(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByAEPensionSchemeType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByBankAccountHMRC returns for vintFK. This is
        /// separate from SelectByFKBankAccount: same parameter shape, different procedure, so each
        /// key column is looked up by its own method.
        /// </summary>
        public bool SelectByFKBankAccountHMRC(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByBankAccountHMRC";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByFKForCompanyByLUInvoiceFrequency returns for vintFK. It is the
        /// last of the Int FK selects. The methods that follow switch to a long key or an enum
        /// value but keep the same load-and-count pattern.
        /// </summary>
        public bool SelectByFKLUInvoiceFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyByLUInvoiceFrequency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByWFKPortalRegistration(long vlngWFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByWFKForCompanyByPortalRegistration";
                cmd.CommandText = strSQL;
                // BigInt matches the C# long exactly, so no narrowing happens between the argument
                // and the value the procedure receives.
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByPortalStatus";
                cmd.CommandText = strSQL;
                // The enum selects all use the parameter name @lngenm with type Int, so each
                // procedure they call must declare that same name.
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByPortalRowStatus returns for the int venm. It is
        /// a separate procedure from the PortalStatus lookup above, even though both take one int
        /// sent under the same parameter name.
        /// </summary>
        public bool SelectByEnumPortalRowStatus(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByPortalRowStatus";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByMonthlyPayslipDateSetting returns for venm. A
        /// value that matches nothing leaves an empty table and gives false, and that case cannot
        /// be told apart from a valid value that no row happens to hold.
        /// </summary>
        public bool SelectByEnumMonthlyPayslipDateSetting(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByMonthlyPayslipDateSetting";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByWeekInMonth returns for venm. The number is
        /// sent exactly as given, so any mapping from enum members to stored values has to agree
        /// between the caller's enum and the procedure.
        /// </summary>
        public bool SelectByEnumWeekInMonth(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByWeekInMonth";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByDayOfWeek returns for venm. The parameter is an
        /// int, not System.DayOfWeek, so a caller holding a DayOfWeek value must cast it, and its
        /// numbering, with Sunday as 0, is what then gets sent.
        /// </summary>
        public bool SelectByEnumDayOfWeek(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByDayOfWeek";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByInvoiceMethod returns for venm. Opening,
        /// loading, counting and closing happen in that order. Only a run that gets through all of
        /// them returns a value; a failure at any step ends in a rethrown exception.
        /// </summary>
        public bool SelectByEnumInvoiceMethod(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByInvoiceMethod";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByAutoChaseLevel returns for venm into the full
        /// tblCompany table, so each matching row arrives with all of its columns, not just the
        /// enum value.
        /// </summary>
        public bool SelectByEnumAutoChaseLevel(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByAutoChaseLevel";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByPayPeriodPRPType returns for venm. As with
        /// every select here, the return is true for any non-empty table, whether the rows came
        /// from this call or were already there.
        /// </summary>
        public bool SelectByEnumPayPeriodPRPType(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByPayPeriodPRPType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByNetToGrossPensionOperation returns for venm.
        /// The caller's table is filled in place, so code that has bound that table to a view sees
        /// the new rows as soon as Load finishes.
        /// </summary>
        public bool SelectByEnumNetToGrossPensionOperation(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByNetToGrossPensionOperation";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByBillingModel returns for venm. A value of 0 is
        /// sent like any other number. Whether 0 matches anything depends only on the procedure and
        /// the stored data.
        /// </summary>
        public bool SelectByEnumBillingModel(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByBillingModel";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByApprenticeLevyClaimStatus returns for venm. The
        /// method never interprets the value; it only passes it on and counts what comes back.
        /// </summary>
        public bool SelectByEnumApprenticeLevyClaimStatus(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByApprenticeLevyClaimStatus";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByInvoiceDateOption returns for venm. Like
        /// InvoiceMethod above, it has its own procedure, so each enum-based lookup stays
        /// independent and calling one has no effect on another.
        /// </summary>
        public bool SelectByEnumInvoiceDateOption(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByInvoiceDateOption";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByPortalSynchronisation returns for venm. The
        /// British spelling is part of the procedure name and must match the stored procedure
        /// exactly.
        /// </summary>
        public bool SelectByEnumPortalSynchronisation(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByPortalSynchronisation";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByEmployeePortalAccess returns for venm. There is
        /// a separate CompanyPortalAccess lookup further down with its own procedure; the two take
        /// the same int under the same parameter name.
        /// </summary>
        public bool SelectByEnumEmployeePortalAccess(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByEmployeePortalAccess";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByEmployeePayslipReleaseTiming returns for venm.
        /// The P60 and P45 lookups that follow have the same shape, differing only in the procedure
        /// they name.
        /// </summary>
        public bool SelectByEnumEmployeePayslipReleaseTiming(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByEmployeePayslipReleaseTiming";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByEmployeeP60ReleaseTiming returns for venm. An
        /// exception from the server, such as a missing procedure, comes out as a SqlException
        /// through the first catch.
        /// </summary>
        public bool SelectByEnumEmployeeP60ReleaseTiming(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByEmployeeP60ReleaseTiming";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByEmployeeP45ReleaseTiming returns for venm. Any
        /// exception type other than SqlException, for example one raised while Load fills the
        /// typed table, comes out through the second catch and is rethrown in the same way.
        /// </summary>
        public bool SelectByEnumEmployeeP45ReleaseTiming(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByEmployeeP45ReleaseTiming";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByPayslipType returns for venm. Two calls with
        /// different values into one table leave the union of both results, merged by primary key
        /// where one is defined.
        /// </summary>
        public bool SelectByEnumPayslipType(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByPayslipType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the rows spSelectByEnumForCompanyByCompanyPortalAccess returns for venm. Because
        /// the result is only empty or not, getting every member's matches takes one call per
        /// value, each into its own table if they must stay apart.
        /// </summary>
        public bool SelectByEnumCompanyPortalAccess(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByCompanyPortalAccess";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByEnumAllowCompanyToSetRemittancePaid(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByEnumForCompanyByAllowCompanyToSetRemittancePaid";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectByWPKCompany(int vlngWPK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByWPKForCompanyByCompany";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] rowErrors = rdtCompany.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }

        public bool DeleteByFKBankAccount(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByBankAccount";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The count is the procedure's total reported for the call. The method does not
                // check it against any expected number; it only checks for zero.
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKLUPayFrequency(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByLUPayFrequency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKLUBACSFileFormat(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByLUBACSFileFormat";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKContact(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByContact";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKPayslipReport(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByPayslipReport";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKTaxDistrict(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByTaxDistrict";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKSection(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyBySection";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKCompanyExtension(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByCompanyExtension";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByRTILog";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKLUPaymentMethod(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByLUPaymentMethod";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKLUPensionSchemeType(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByLUPensionSchemeType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKLUNICode(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByLUNICode";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKPensionFund(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByPensionFund";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKContactBureau(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByContactBureau";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKAdditionDeductionForiegnTax(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByAdditionDeductionForiegnTax";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKAEPensionSchemeType(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByAEPensionSchemeType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKBankAccountHMRC(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByBankAccountHMRC";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByFKLUInvoiceFrequency(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyByLUInvoiceFrequency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        public bool DeleteByWFKPortalRegistration(long vlngWFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumOfRowsDeleted = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByWFKForCompanyByPortalRegistration";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNumOfRowsDeleted == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnSuccess = false;
                throw err;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// Fills a vwCompanyKeyFields table instead of the full company table. Which of three
        /// procedures runs depends on enmOrder. Only PrimaryKey, CompanyName and ClientNumber
        /// choose a procedure; any other value leaves strSQL as it was initialised. Because Load
        /// keeps existing rows, the chosen ordering applies only to rows added by this call, not to
        /// rows the table already held.
        /// </summary>
        public bool SelectRowsForKeyFields(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, clsEnum.enmCompanyKeyFieldsOrder enmOrder)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The ordering is chosen by switching to another stored procedure rather than by
                // sorting in code, so each ordering needs its own procedure on the server.
                switch (enmOrder)
                {
                    case clsEnum.enmCompanyKeyFieldsOrder.PrimaryKey:
                        strSQL = "spxSelectAllCompanyKeyFieldsOrderByPK";
                        break;
                    case clsEnum.enmCompanyKeyFieldsOrder.CompanyName:
                        strSQL = "spxSelectAllCompanyKeyFieldsOrderByCompanyName";
                        break;
                    case clsEnum.enmCompanyKeyFieldsOrder.ClientNumber:
                        strSQL = "spxSelectAllCompanyKeyFieldsOrderByClientNumber";
                        break;
                }
                // CommandText is assigned after the switch, so it always carries whichever name
                // the switch left in strSQL.
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectRowsForKeyFieldsByUser(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, int lngFKUser)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectAllCompanyKeyFieldsOrderByCompanyNameByUser";
                // The parameter is added before CommandText is set. This order is harmless,
                // because parameters are only bound when the command executes.
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = lngFKUser;
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Fills a key-fields table from
        /// spxSelectAllCompanyKeyFieldsOrderByCompanyNameByUserAndSection, passing both lngFKUser
        /// and lngFKSection. Both are Int parameters bound by name, so the order in which they are
        /// added does not matter to the procedure.
        /// </summary>
        public bool SelectRowsForKeyFieldsByUserAndSection(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, int lngFKUser, int lngFKSection)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectAllCompanyKeyFieldsOrderByCompanyNameByUserAndSection";
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = lngFKUser;
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = lngFKSection;
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Does the same as the user-and-section lookup above but calls the procedure with the
        /// WithMigrationMessage suffix, and loads into the separate
        /// dstxCompanyKeyFieldsWithMigrationMessage table type. The procedure's columns must fit
        /// that table, not vwCompanyKeyFields.
        /// </summary>
        public bool SelectRowsForKeyFieldsByUserAndSectionWithMigrationMessage(ref DORVAVO.Datasets.Extended.dstxCompanyKeyFieldsWithMigrationMessage.vwCompanyKeyFieldsWithMigrationMessageDataTable rdtCompany, int lngFKUser, int lngFKSection)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectAllCompanyKeyFieldsOrderByCompanyNameByUserAndSectionWithMigrationMessage";
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = lngFKUser;
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = lngFKSection;
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        public bool SelectRowsForKeyFieldsBySection(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, clsEnum.enmCompanyKeyFieldsOrder enmOrder, int vintFKSection)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The section parameter is added before the procedure is known. SqlCommand only
                // needs its parameters in place by the time it executes, not when CommandText is
                // set.
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
                switch (enmOrder)
                {
                    case clsEnum.enmCompanyKeyFieldsOrder.PrimaryKey:
                        strSQL = "spxSelectAllCompanyKeyFieldsBySectionOrderByPK";
                        break;
                    case clsEnum.enmCompanyKeyFieldsOrder.CompanyName:
                        strSQL = "spxSelectAllCompanyKeyFieldsBySectionOrderByCompanyName";
                        break;
                    case clsEnum.enmCompanyKeyFieldsOrder.ClientNumber:
                        strSQL = "spxSelectAllCompanyKeyFieldsBySectionOrderByClientNumber";
                        break;
                }
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectCompaniesWithoutPassword into its own extended table type,
        /// with no parameters. The return is false only when that table is still empty after the
        /// load.
        /// </summary>
        public bool SelectCompaniesWithNoPassword(ref DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable rdtCompanyWithoutPassword)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompaniesWithoutPassword";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                // The loaded table is the method's own argument, rdtCompanyWithoutPassword; no
                // tblCompany table is involved.
                rdtCompanyWithoutPassword.Load(cmd.ExecuteReader());
                if (rdtCompanyWithoutPassword.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectCompaniesThatHaveInvoicingEnabled into the full company
        /// table, with no parameters. The filter is decided entirely by the procedure; nothing in
        /// this method selects or checks any column.
        /// </summary>
        public bool SelectCompaniesThatHaveInvoicingEnabled(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompaniesThatHaveInvoicingEnabled";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectCompanyOneDirectorEASet into the full company table, with
        /// no parameters. The return only says whether the table is non-empty afterwards.
        /// </summary>
        public bool SelectCompanyOneDirectorEASet(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyOneDirectorEASet";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectCompaniesThatHaveStaged into the full company table, with
        /// no parameters. Like the other parameterless selects, calling it twice into one table
        /// merges the second result into the first.
        /// </summary>
        public bool SelectCompaniesThatHaveStaged(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompaniesThatHaveStaged";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectCompaniesThatHaveActivities into the full company table,
        /// with no parameters. Failures from the server or from Load are rethrown, not reported as
        /// false.
        /// </summary>
        public bool SelectCompaniesThatHaveActivities(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompaniesThatHaveActivities";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectCompaniesWithNoPasswordByCompanies for the company keys
        /// packed into vstrCompanyPKs. The method does not split, check or reformat the string; the
        /// procedure alone decides how it is read.
        /// </summary>
        public bool SelectCompaniesWithNoPasswordByCompanies(string vstrCompanyPKs, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompaniesWithNoPasswordByCompanies";
                // NVarChar with no size set lets SqlClient take the size from the string's length.
                // A null string means the parameter is treated as not supplied, which differs from
                // sending a SQL NULL.
                cmd.Parameters.Add("@strPKCompany", SqlDbType.NVarChar).Value = vstrCompanyPKs;
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompany.Load(cmd.ExecuteReader());
                if (rdtCompany.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Fills a plain DataTable from spxSelectReportHMRCRemittance. If the table has no columns
        /// yet, Load builds them from the reader's schema, so the caller needs no predefined
        /// layout. The period range, the four SMP amounts and the user key all come from the fields
        /// of vobjSelection.
        /// </summary>
        public bool SelectRowsReportHMRCRemittance(ref System.Data.DataTable rdtReport, GalneRen.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectReportHMRCRemittance";
                cmd.CommandText = strSQL;
                // The start and end periods go in as Int; their order and range are passed through
                // unchecked, and the procedure decides what an empty or reversed range yields.
                cmd.Parameters.Add("@lngStartPeriod", SqlDbType.Int).Value = vobjSelection.intStartPayPeriod;
                cmd.Parameters.Add("@lngEndPeriod", SqlDbType.Int).Value = vobjSelection.intEndPayPeriod;
                // The four SMP values are sent as SQL float, which matches the C# double exactly,
                // so no rounding happens on the way to the procedure.
                cmd.Parameters.Add("@dblSMPSERReclaim", SqlDbType.Float).Value = vobjSelection.dblSMPSERReclaim;
                cmd.Parameters.Add("@dblSMPSERNIComp", SqlDbType.Float).Value = vobjSelection.dblSMPSERNIComp;
                cmd.Parameters.Add("@dblSMPNoSERReclaim", SqlDbType.Float).Value = vobjSelection.dblSMPNoSERReclaim;
                cmd.Parameters.Add("@dblSMPNoSERNIComp", SqlDbType.Float).Value = vobjSelection.dblSMPNoSERNIComp;
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Float).Value = vobjSelection.intFKUser;
                cmd.Connection = cnn;
                cnn.Open();
                rdtReport.Load(cmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectEmploymentAllowanceTotals for a period range and user into
        /// its own extended table type. Here the procedure name is set directly on CommandText
        /// instead of going through strSQL. The three Int parameters are bound by name, so their
        /// order does not matter.
        /// </summary>
        public bool SelectEmploymentAllowanceTotals(ref DORVAVO.Datasets.Extended.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            DataRow[] rowErrors;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("@lngStartPeriod", SqlDbType.Int).Value = vintStartPeriod;
                cmd.Parameters.Add("@lngEndPeriod", SqlDbType.Int).Value = vintEndPeriod;
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vintFKUser;
                cmd.CommandText = "spxSelectEmploymentAllowanceTotals";
                cmd.Connection = cnn;
                cnn.Open();
                // Load places each column from the reader into the typed table column of the same
                // name, so the procedure's result columns must fit that table type.
                rdtEmploymentAllowanceTotals.Load(cmd.ExecuteReader());
                if (rdtEmploymentAllowanceTotals.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                rowErrors = rdtEmploymentAllowanceTotals.GetErrors();
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                rowErrors = rdtEmploymentAllowanceTotals.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectSubContractorTotalsUsingtblSelectionKey for a start period,
        /// an end period and a user into its own extended table type. It takes the same three Int
        /// parameters as the employment-allowance totals and follows the same rule for false on an
        /// empty table.
        /// </summary>
        public bool SelectSubContractorTotalsUsingtblSelectionKey(ref DORVAVO.Datasets.Extended.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable rdtSubContractorTotalsUsingtblSelectionKey, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("@lngStartPeriod", SqlDbType.Int).Value = vintStartPeriod;
                cmd.Parameters.Add("@lngEndPeriod", SqlDbType.Int).Value = vintEndPeriod;
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vintFKUser;
                cmd.CommandText = "spxSelectSubContractorTotalsUsingtblSelectionKey";
                cmd.Connection = cnn;
                cnn.Open();
                rdtSubContractorTotalsUsingtblSelectionKey.Load(cmd.ExecuteReader());
                if (rdtSubContractorTotalsUsingtblSelectionKey.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
        /// <summary>
        /// Loads the result of spxSelectIRPaymentsTotalsUsingtblSelectionKey, building its
        /// parameters from vobjSelection in the same way SelectRowsReportHMRCRemittance does. Both
        /// procedures therefore receive identical inputs from one selection object. The result goes
        /// into the method's own extended table type, and false means that table is still empty
        /// afterwards.
        /// </summary>
        public bool SelectIRPaymentsTotalsUsingtblSelectionKey(ref DORVAVO.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable rdtIRPaymentsTotalsUsingtblSelectionKey, GalneRen.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            bool blnRowFound = true;
            string strSQL = "";
            string strConnection = "";
            DataRow[] rowErrors;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectIRPaymentsTotalsUsingtblSelectionKey";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngStartPeriod", SqlDbType.Int).Value = vobjSelection.intStartPayPeriod;
                cmd.Parameters.Add("@lngEndPeriod", SqlDbType.Int).Value = vobjSelection.intEndPayPeriod;
                cmd.Parameters.Add("@dblSMPSERReclaim", SqlDbType.Float).Value = vobjSelection.dblSMPSERReclaim;
                cmd.Parameters.Add("@dblSMPSERNIComp", SqlDbType.Float).Value = vobjSelection.dblSMPSERNIComp;
                cmd.Parameters.Add("@dblSMPNoSERReclaim", SqlDbType.Float).Value = vobjSelection.dblSMPNoSERReclaim;
                cmd.Parameters.Add("@dblSMPNoSERNIComp", SqlDbType.Float).Value = vobjSelection.dblSMPNoSERNIComp;
                cmd.Parameters.Add("@lngFKUser", SqlDbType.Float).Value = vobjSelection.intFKUser;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows load into the caller's typed table; as with every select here, the return
                // reflects the table's total row count, not only the rows from this call.
                rdtIRPaymentsTotalsUsingtblSelectionKey.Load(cmd.ExecuteReader());
                if (rdtIRPaymentsTotalsUsingtblSelectionKey.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                rowErrors = rdtIRPaymentsTotalsUsingtblSelectionKey.GetErrors();
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                rowErrors = rdtIRPaymentsTotalsUsingtblSelectionKey.GetErrors();
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
    }
}
