/*
 * Runs the stored procedures for the RTILogToEmployeeCarBenefitInKind table, one method per
 * procedure, each returning a success flag. Besides select, delete, insert and update by key, it
 * selects and deletes rows by three foreign keys (RTILog, EmployeeCarBenefitInKind and
 * PayCarBenefitInKind), each passed as @lngFK. Methods without connection arguments take a
 * connection string from clsConnection and open and close their own connection. The insert and
 * update overloads with rcnn and rtrn run inside a caller's transaction instead. Parameters for
 * writes are filled by clsDALRTILogToEmployeeCarBenefitInKindParameter, and failures surface as
 * rethrown exceptions rather than as a false return.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALRTILogToEmployeeCarBenefitInKind
    {
        /// <summary>
        /// Loads the row with key vintPK into the caller's table and returns false if the table is
        /// empty afterwards. Load merges into existing contents, so rows already in the table make
        /// the result true whatever the key matched.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";

            try
            {
                clsConnection _clsConnection = new clsConnection();
                // This result becomes the flag and is never set back to true. A false from the
                // lookup is therefore returned even when the select later succeeds.
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spSelect1RTILogToEmployeeCarBenefitInKind";
                cmm.CommandText = sql;
                // The key is bound as a typed Int parameter named @lngPK. For vintPK = 7 the
                // procedure receives @lngPK = 7 and can match at most the rows with that key.
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmm.Connection = conn;
                conn.Open();
                rdtRTILogToEmployeeCarBenefitInKind.Load(cmm.ExecuteReader());
                if (rdtRTILogToEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                // The SqlException is rethrown, so callers see database errors as exceptions; the
                // false assigned just before is not what they receive.
                throw SQLEx;
            }
            catch (Exception _with1)
            {
                System.Data.DataRow[] _rowError = rdtRTILogToEmployeeCarBenefitInKind.GetErrors();
                flgIsSuccessful = false;
                throw _with1;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Fills the caller's table with every row the procedure returns. An empty source table
        /// gives false, the same result as a failed connection string lookup, so callers cannot
        /// tell the two apart from the flag.
        /// </summary>
        public bool SelectRows(ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spSelectAllRTILogToEmployeeCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Connection = conn;
                conn.Open();
                rdtRTILogToEmployeeCarBenefitInKind.Load(cmm.ExecuteReader());
                if (rdtRTILogToEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception _with2)
            {
                System.Data.DataRow[] _rowError = rdtRTILogToEmployeeCarBenefitInKind.GetErrors();
                flgIsSuccessful = false;
                throw _with2;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Deletes the row with key vintPK. Returns false when the procedure reports zero affected
        /// rows, which is the case for a key that does not exist or was already deleted.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spDelete1RTILogToEmployeeCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmm.Connection = conn;
                conn.Open();
                // The affected count from ExecuteNonQuery decides the flag. Only 0 counts as
                // failure, so 1, or -1 when the server sends no count, is reported as success.
                i = cmm.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                flgIsSuccessful = false;
                throw Ex;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Clears the whole table in one call. When the table is already empty the count is 0 and
        /// the method returns false, so callers that only need an empty table can ignore the flag.
        /// </summary>
        public bool DeleteRows()
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spDeleteAllRTILogToEmployeeCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Connection = conn;
                conn.Open();
                i = cmm.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                flgIsSuccessful = false;
                throw Ex;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Inserts one row on a private connection and returns the new key through
        /// rintPKRowJustInserted. No affected-row check is made here, so true only confirms that
        /// the lookup succeeded and nothing threw.
        /// </summary>
        public bool InsertRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref int rintPKRowJustInserted)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            clsDALRTILogToEmployeeCarBenefitInKindParameter _dalstrRTILogToEmployeeCarBenefitInKind = new clsDALRTILogToEmployeeCarBenefitInKindParameter();

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spInsertRTILogToEmployeeCarBenefitInKind";
                _com.CommandText = sql;
                // SetParameter adds the command's parameters from the row, and the Insert value
                // tells it which operation they are for; it must run before execution because the
                // command is sent with whatever parameters it holds.
                _dalstrRTILogToEmployeeCarBenefitInKind.SetParameter(ref _com, vdrRTILogToEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Insert);
                _com.Connection = conn;
                conn.Open();
                // The procedure must return the new key as an int in the first column of its first
                // row. A null, DBNull or non-int value makes the unboxing cast throw, and
                // rintPKRowJustInserted then keeps its previous value.
                rintPKRowJustInserted = (int)_com.ExecuteScalar();
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception _with3)
            {
                flgIsSuccessful = false;
                throw _with3;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Transactional insert on the caller's rcnn and rtrn. The connection must already be open
        /// and rtrn must belong to it; committing, rolling back and closing are left to the caller,
        /// so the row is not permanent until the caller commits.
        /// </summary>
        public bool InsertRow(
            dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind
            , ref int rintPKRowJustInserted
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            clsDALRTILogToEmployeeCarBenefitInKindParameter _dalstrRTILogToEmployeeCarBenefitInKind = new clsDALRTILogToEmployeeCarBenefitInKindParameter();

            try
            {
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spInsertRTILogToEmployeeCarBenefitInKind";
                _com.CommandText = sql;
                _dalstrRTILogToEmployeeCarBenefitInKind.SetParameter(ref _com, vdrRTILogToEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Insert);
                _com.Connection = rcnn;
                // SqlClient throws if a command runs on a connection with a pending transaction
                // but does not carry that transaction, so this assignment is needed on every
                // command in the unit of work.
                _com.Transaction = rtrn;
                rintPKRowJustInserted = (int)_com.ExecuteScalar();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception _with5)
            {
                flgIsSuccessful = false;
                throw _with5;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Updates the row that the data row identifies, on its own connection. Returns false when
        /// no row was affected, for example when the key in the row matches nothing in the table.
        /// </summary>
        public bool UpdateRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;
            clsDALRTILogToEmployeeCarBenefitInKindParameter _dalstrRTILogToEmployeeCarBenefitInKind = new clsDALRTILogToEmployeeCarBenefitInKindParameter();

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spUpdateRTILogToEmployeeCarBenefitInKind";
                _com.CommandText = sql;
                // The Update value tells SetParameter to build the parameter set for the update
                // procedure, not the insert one.
                _dalstrRTILogToEmployeeCarBenefitInKind.SetParameter(ref _com, vdrRTILogToEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Update);
                _com.Connection = conn;
                conn.Open();
                i = _com.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                flgIsSuccessful = false;
                throw Ex;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Transactional update on rcnn and rtrn. A zero-row result returns false without rolling
        /// back, so the caller decides whether the rest of the transaction should still commit.
        /// </summary>
        public bool UpdateRow(
            dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            int i = 0;
            clsDALRTILogToEmployeeCarBenefitInKindParameter _dalstrRTILogToEmployeeCarBenefitInKind = new clsDALRTILogToEmployeeCarBenefitInKindParameter();

            try
            {
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spUpdateRTILogToEmployeeCarBenefitInKind";
                _com.CommandText = sql;
                _dalstrRTILogToEmployeeCarBenefitInKind.SetParameter(ref _com, vdrRTILogToEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Update);
                _com.Connection = rcnn;
                _com.Transaction = rtrn;
                i = _com.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
            }
            catch (SqlException)
            {
                flgIsSuccessful = false;
                // A bare throw rethrows the caught exception with its original stack trace, so the
                // caller sees where inside SqlClient the failure began.
                throw;
            }
            catch (Exception)
            {
                flgIsSuccessful = false;
                throw;
            }
            return flgIsSuccessful;
        }
        public bool SelectByFKRTILog(int vintFK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spSelectByFKForRTILogToEmployeeCarBenefitInKindByRTILog";
                cmm.CommandText = sql;
                // For vintFK = 12 the procedure receives @lngFK = 12 and returns the link rows for
                // that parent, possibly several, all appended to the caller's table.
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmm.Connection = conn;
                conn.Open();
                rdtRTILogToEmployeeCarBenefitInKind.Load(cmm.ExecuteReader());
                if (rdtRTILogToEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception _with7)
            {
                System.Data.DataRow[] _rowError = rdtRTILogToEmployeeCarBenefitInKind.GetErrors();
                flgIsSuccessful = false;
                throw _with7;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Same pattern as the RTILog lookup, filtered on the EmployeeCarBenefitInKind foreign key.
        /// A parent with no linked rows gives false, as does a failed lookup of the connection
        /// string.
        /// </summary>
        public bool SelectByFKEmployeeCarBenefitInKind(int vintFK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spSelectByFKForRTILogToEmployeeCarBenefitInKindByEmployeeCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmm.Connection = conn;
                conn.Open();
                rdtRTILogToEmployeeCarBenefitInKind.Load(cmm.ExecuteReader());
                if (rdtRTILogToEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception _with8)
            {
                System.Data.DataRow[] _rowError = rdtRTILogToEmployeeCarBenefitInKind.GetErrors();
                flgIsSuccessful = false;
                throw _with8;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Loads the link rows whose PayCarBenefitInKind foreign key equals vintFK. Because the
        /// caller's table is merged into rather than cleared, calling this after another select
        /// leaves both result sets in it.
        /// </summary>
        public bool SelectByFKPayCarBenefitInKind(int vintFK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spSelectByFKForRTILogToEmployeeCarBenefitInKindByPayCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmm.Connection = conn;
                conn.Open();
                rdtRTILogToEmployeeCarBenefitInKind.Load(cmm.ExecuteReader());
                if (rdtRTILogToEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception _with9)
            {
                System.Data.DataRow[] _rowError = rdtRTILogToEmployeeCarBenefitInKind.GetErrors();
                flgIsSuccessful = false;
                throw _with9;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Deletes every link row for one RTILog key. Several rows can go in one call; the flag is
        /// false only when the count is 0, meaning that log had no linked rows.
        /// </summary>
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spDeleteByFKForRTILogToEmployeeCarBenefitInKindByRTILog";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmm.Connection = conn;
                conn.Open();
                // The affected count covers every deleted row, for example 3 when three link rows
                // shared the key. Any count other than 0 is success.
                i = cmm.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                flgIsSuccessful = false;
                throw Ex;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Removes all link rows tied to one EmployeeCarBenefitInKind key using its own connection
        /// and no transaction, so it cannot be rolled back together with other writes.
        /// </summary>
        public bool DeleteByFKEmployeeCarBenefitInKind(int vintFK)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spDeleteByFKForRTILogToEmployeeCarBenefitInKindByEmployeeCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmm.Connection = conn;
                conn.Open();
                i = cmm.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                flgIsSuccessful = false;
                throw Ex;
            }
            return flgIsSuccessful;
        }

        /// <summary>
        /// Removes all link rows tied to one PayCarBenefitInKind key. A key with no links returns
        /// false, and database errors are rethrown rather than turned into a false return.
        /// </summary>
        public bool DeleteByFKPayCarBenefitInKind(int vintFK)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spDeleteByFKForRTILogToEmployeeCarBenefitInKindByPayCarBenefitInKind";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmm.Connection = conn;
                conn.Open();
                i = cmm.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                flgIsSuccessful = false;
                throw Ex;
            }
            return flgIsSuccessful;
        }
    }
}
