/*
 * Reads and writes rows of tblTempUpdate by calling one stored procedure per method, and passes
 * results back through a typed DataTable or a ref key owned by the caller. Most methods get a
 * connection string from clsConnection, open their own SqlConnection, run the command and close
 * it. The overloads that take rcnn and rtrn instead run on the caller's open connection inside its
 * transaction, and leave opening, committing and closing to the caller. Row data for insert and
 * update is put on the command by clsDALTempUpdateParameter. The boolean result is false for an
 * empty table after a load or for zero affected rows, while database and other errors are rethrown
 * rather than returned.
 */
namespace DORVAVO
{
    using System;
    using System.Data;
    using System.Data.SqlClient;
    using DORVAVO.Datasets.Standard;

    /// <summary>
    /// Holds no state, because each call builds its own command, so one instance can serve any
    /// number of calls.
    /// </summary>
    public class clsDALTempUpdate
    {
        /// <summary>
        /// Looks up one row by key through spSelect1TempUpdate and adds it to rdtTempUpdate. A
        /// false result means the table holds no rows after the load, which signals a missing key
        /// only when the caller passes in an empty table.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                // The result of getting the connection string becomes the starting return value,
                // and it stays unless a later check sets it to false.
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelect1TempUpdate";
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = connection;
                connection.Open();
                // DataTable.Load adds the reader's rows to any rows already in the table, and
                // merges them by primary key when the table defines one.
                rdtTempUpdate.Load(cmd.ExecuteReader());
                // This counts the whole table, not only the rows just read. For example, if the
                // table already had 3 rows and the key matches nothing, Count is 3 and the method
                // returns true.
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads every row through spSelectAllTempUpdate. False means the table ended up empty, as
        /// when the database table has no rows and the caller's table started empty.
        /// </summary>
        public bool SelectRows(ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectAllTempUpdate";
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes one row by key. False means the procedure reported zero affected rows, such as
        /// for a key that matches no row. ExecuteNonQuery reports -1 when the procedure turns row
        /// counts off, and -1 passes this check as success.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spDelete1TempUpdate";
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Clears the table through spDeleteAllTempUpdate. Deleting from a table that is already
        /// empty affects zero rows, so the method returns false even though nothing failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spDeleteAllTempUpdate";
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one row on a connection of its own and writes the new key into
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string connectionString = "";
            clsDALTempUpdateParameter parameter = new clsDALTempUpdateParameter();
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spInsertTempUpdate";
                // The builder fills the command from the row's fields. The Insert mode passed here
                // is the only difference from the builder call in UpdateRow.
                parameter.SetParameter(ref cmd, vdrTempUpdate, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = connection;
                connection.Open();
                // ExecuteScalar returns the first column of the first row the procedure selects.
                // The unboxing cast needs exactly an int there: no row gives null and throws
                // NullReferenceException, and a decimal or bigint value throws
                // InvalidCastException. The ref key is written only after the cast succeeds.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Does the same insert, but as part of work the caller has already started: rcnn must be
        /// open and rtrn must be the transaction running on it. Nothing is committed or closed
        /// here, so a rollback by the caller also undoes this insert.
        /// </summary>
        public bool InsertRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTempUpdateParameter parameter = new clsDALTempUpdateParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spInsertTempUpdate";
                parameter.SetParameter(ref cmd, vdrTempUpdate, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // The transaction must be set as well as the connection, because SqlClient refuses
                // to run a command that lacks the transaction on a connection with a transaction
                // pending.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates one row from vdrTempUpdate on its own connection. Returns false when the
        /// procedure reports that no row changed, for example when the key no longer exists.
        /// </summary>
        public bool UpdateRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            clsDALTempUpdateParameter parameter = new clsDALTempUpdateParameter();
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spUpdateTempUpdate";
                // Update mode is passed to the builder here, where InsertRow passes Insert. Which
                // extra parameters that adds is decided inside the builder.
                parameter.SetParameter(ref cmd, vdrTempUpdate, clsEnum.enmSQLOperation.Update);
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow. It runs on the caller's open connection and
        /// transaction, so the change becomes permanent only when the caller commits.
        /// </summary>
        public bool UpdateRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            int intRowsAffected = 0;
            clsDALTempUpdateParameter parameter = new clsDALTempUpdateParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spUpdateTempUpdate";
                parameter.SetParameter(ref cmd, vdrTempUpdate, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException)
            {
                blnSuccess = false;
                // A bare throw rethrows the same exception with its original stack trace.
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads the rows that spSelectByWFKForTempUpdateByTempUpdate matches to vlngWFK, which is
        /// sent as a 64-bit BigInt. As with SelectRow, false only means the table is empty after
        /// the load.
        /// </summary>
        public bool SelectByWFKTempUpdate(long vlngWFK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByWFKForTempUpdateByTempUpdate";
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        public bool SelectByWFKCompany(long vlngWFK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByWFKForTempUpdateByCompany";
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        public bool SelectByEnumRowState(int venm, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForTempUpdateByRowState";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Update-state counterpart of SelectByEnumRowState, which differs only in the procedure it
        /// calls.
        /// </summary>
        public bool SelectByEnumUpdateState(int venm, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForTempUpdateByUpdateState";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Process-state counterpart of SelectByEnumRowState. Unlike
        /// SelectTempUpdateRowsByenmProcessState, it takes an int rather than the SyncProcessState
        /// enum and calls a different procedure.
        /// </summary>
        public bool SelectByEnumProcessState(int venm, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForTempUpdateByProcessState";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] rows = rdtTempUpdate.GetErrors();
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes every row that the procedure matches to vlngWFK, so one call may remove several
        /// rows. Zero matches returns false.
        /// </summary>
        public bool DeleteByWFKTempUpdate(long vlngWFK)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spDeleteByWFKForTempUpdateByTempUpdate";
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Company variant of DeleteByWFKTempUpdate, with the same rule that zero affected rows
        /// returns false.
        /// </summary>
        public bool DeleteByWFKCompany(long vlngWFK)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spDeleteByWFKForTempUpdateByCompany";
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads the rows in one synchronisation process state, taking the SyncProcessState enum
        /// directly. False means the table is empty after the load.
        /// </summary>
        public bool SelectTempUpdateRowsByenmProcessState(GalneRen.Payroll.Enums.SyncProcessState lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxSelectTempUpdateRowsByenmProcessState";
                cmd.Parameters.Add("@lngenmTempUpdateProcessState", SqlDbType.Int).Value = lngenmTempUpdateProcessState;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Narrows the process-state lookup to one company key. Both parameters are bound by name,
        /// so their order in the collection does not matter to the stored procedure.
        /// </summary>
        public bool SelectTempUpdateRowsByenmProcessStateAndWFKCompany(int lngWFKCompany, GalneRen.Payroll.Enums.SyncProcessState lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxSelectTempUpdateRowsByenmProcessStateAndWFKCompany";
                cmd.Parameters.Add("@lngenmTempUpdateProcessState", SqlDbType.Int).Value = lngenmTempUpdateProcessState;
                cmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = lngWFKCompany;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Filters by process state and by a parent, which is identified by a name and that
        /// parent's key. strParent is sent as non-Unicode VarChar, and the long key is declared as
        /// a 32-bit Int, so its value must fit the int range to be sent.
        /// </summary>
        public bool SelectTempUpdateRowsByenmProcessStateAndParent(string strParent, long lngParentWebPrimaryKey, GalneRen.Payroll.Enums.SyncProcessState lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxSelectTempUpdateRowsByenmProcessStateAndParent";
                cmd.Parameters.Add("@lngenmTempUpdateProcessState", SqlDbType.Int).Value = lngenmTempUpdateProcessState;
                cmd.Parameters.Add("@strParentName", SqlDbType.VarChar).Value = strParent;
                cmd.Parameters.Add("@lngParentWebPrimaryKey", SqlDbType.Int).Value = lngParentWebPrimaryKey;
                cmd.Connection = connection;
                connection.Open();
                rdtTempUpdate.Load(cmd.ExecuteReader());
                if (rdtTempUpdate.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Sets the state column of one row by key. The enum is cast to its numeric value, so the
        /// number stored follows the enum's declared values. Returns false when no row has that
        /// key.
        /// </summary>
        public bool UpdateTempUpdateState(int vlngPKTempUpdate, GalneRen.Payroll.Enums.SyncState vlngenmTempUpdateState)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxUpdateTempUpdateState";
                cmd.Parameters.Add("@lngPKTempUpdate", SqlDbType.Int).Value = vlngPKTempUpdate;
                cmd.Parameters.Add("@lngenmTempUpdateState", SqlDbType.Int).Value = (int)vlngenmTempUpdateState;
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Works like UpdateTempUpdateState, but for the process-state column, using
        /// SyncProcessState.
        /// </summary>
        public bool UpdateTempUpdateProcessState(int vlngPKTempUpdate, GalneRen.Payroll.Enums.SyncProcessState vlngenmTempUpdateProcessState)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxUpdateTempUpdateProcessState";
                cmd.Parameters.Add("@lngPKTempUpdate", SqlDbType.Int).Value = vlngPKTempUpdate;
                cmd.Parameters.Add("@lngenmTempUpdateProcessState", SqlDbType.Int).Value = (int)vlngenmTempUpdateProcessState;
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Sets the process state on every row the procedure matches to vlngWFKTempUpdate, so one
        /// call can change many rows. The key here is an int, not the long used by the WFK select
        /// and delete methods.
        /// </summary>
        public bool UpdateTempUpdateProcessStateByWFKTempUpdate(int vlngWFKTempUpdate, GalneRen.Payroll.Enums.SyncProcessState vlngenmTempUpdateProcessState)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxUpdateTempUpdateProcessStateWFKTempUpdate";
                cmd.Parameters.Add("@lngWFKTempUpdate", SqlDbType.Int).Value = vlngWFKTempUpdate;
                cmd.Parameters.Add("@lngenmTempUpdateProcessState", SqlDbType.Int).Value = (int)vlngenmTempUpdateProcessState;
                cmd.Connection = connection;
                connection.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Sets one process state on a group of rows whose keys are packed into a single string.
        /// Splitting the string into keys happens inside
        /// spxUpdateTempUpdateProcessStateFromStringOfPKs, so the string's format must match what
        /// that procedure expects.
        /// </summary>
        public bool UpdateTempUpdateProcessStateFromStringOfPKs(string strListOfPKTempUpdate, GalneRen.Payroll.Enums.SyncProcessState vlngenmTempUpdateProcessState)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int intRowsAffected = 0;
            try
            {
                blnSuccess = new clsConnection().GetConnectionString(ref connectionString);
                SqlConnection connection = new SqlConnection(connectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spxUpdateTempUpdateProcessStateFromStringOfPKs";
                // NVarChar with no size given takes its size from the string value, so a long list
                // of keys is sent whole.
                cmd.Parameters.Add("@strPKTempUpdate", SqlDbType.NVarChar).Value = strListOfPKTempUpdate;
                cmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = (int)vlngenmTempUpdateProcessState;
                cmd.Connection = connection;
                connection.Open();
                // The affected count covers all rows changed, so a list that matches only some
                // keys still returns true. Only a list that matches no row returns false.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                connection.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }
    }
}
