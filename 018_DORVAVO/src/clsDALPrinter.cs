/*
 * Wraps each Printer stored procedure in a method that returns a success flag. Reads load rows
 * into a typed table the caller passes in, deletes and updates count the rows affected, and
 * inserts hand back the new key through a ref argument. Methods without connection arguments get a
 * connection string from clsConnection, open their own SqlConnection, run one command and close
 * it. The overloads that take a connection and a transaction run on the caller's open connection
 * inside its transaction, so several writes can commit or roll back together. Insert and update
 * parameters come from clsDALPrinterParameter, and failures reach the caller as rethrown
 * exceptions.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALPrinter
    {
        /// <summary>
        /// Loads the row whose key equals vintPK into rdtPrinter and returns false when the table
        /// holds no rows afterwards. DataTable.Load merges into what the table already contains, so
        /// a table that had rows before the call returns true even when the key matched nothing.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";

            try
            {
                clsConnection _clsConnection = new clsConnection();
                // The lookup's result seeds the flag, and nothing later sets it back to true, so a
                // false here is returned even if the query then finds rows.
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;
                sql = "spSelect1Printer";
                cmm.CommandText = sql;
                // The key goes in as a typed Int parameter, not as part of the command text; for
                // vintPK = 42 the procedure receives @lngPK = 42.
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmm.Connection = conn;
                conn.Open();
                rdtPrinter.Load(cmm.ExecuteReader());
                if (rdtPrinter.Rows.Count == 0)
                {
                    flgIsSuccessful = false;
                }
                conn.Close();
            }
            catch (SqlException SQLEx)
            {
                flgIsSuccessful = false;
                // Both catch blocks rethrow, so a database or other failure reaches the caller as
                // an exception and never as a false return value.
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
        /// Loads every row the procedure returns into rdtPrinter. An empty printer table leaves the
        /// data table empty, which reads as false rather than as an empty success.
        /// </summary>
        public bool SelectRows(ref dstPrinter.tblPrinterDataTable rdtPrinter)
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
                sql = "spSelectAllPrinter";
                cmm.CommandText = sql;
                cmm.Connection = conn;
                conn.Open();
                rdtPrinter.Load(cmm.ExecuteReader());
                if (rdtPrinter.Rows.Count == 0)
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
                sql = "spDelete1Printer";
                cmm.CommandText = sql;
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmm.Connection = conn;
                conn.Open();
                // ExecuteNonQuery returns the number of rows affected. A count of 0 means no
                // printer had that key and yields false; -1, which ADO.NET reports when no count
                // is available, still counts as success.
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
        /// Removes every printer row with one procedure. On a table that is already empty the
        /// affected count is 0, so the method returns false even though the table ends up empty as
        /// asked.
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
                sql = "spDeleteAllPrinter";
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
        /// Inserts vdrPrinter on its own connection and writes the key the procedure returns into
        /// rintPKRowJustInserted. No row count is checked, so the flag reflects only the connection
        /// string lookup.
        /// </summary>
        public bool InsertRow(dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            clsDALPrinterParameter _dalstrPrinter = new clsDALPrinterParameter();

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spInsertPrinter";
                _com.CommandText = sql;
                // SetParameter fills _com's parameters from vdrPrinter, and the Insert value tells
                // it which operation they are for.
                _dalstrPrinter.SetParameter(ref _com, vdrPrinter, clsEnum.enmSQLOperation.Insert);
                _com.Connection = conn;
                conn.Open();
                // ExecuteScalar returns the first column of the first row. The unboxing cast needs
                // an int there, so a null or DBNull result or another type such as decimal throws,
                // and the catch below rethrows it.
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
        /// Runs the same insert on rcnn inside rtrn. The caller must open the connection first and
        /// must commit or roll back afterwards, because this method does neither; the ref arguments
        /// are not reassigned.
        /// </summary>
        public bool InsertRow(dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            clsDALPrinterParameter _dalstrPrinter = new clsDALPrinterParameter();

            try
            {
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spInsertPrinter";
                _com.CommandText = sql;
                _dalstrPrinter.SetParameter(ref _com, vdrPrinter, clsEnum.enmSQLOperation.Insert);
                _com.Connection = rcnn;
                // SqlClient requires the command's transaction to be the connection's pending
                // transaction; if it is left unset or does not match, ExecuteScalar throws.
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
        /// Updates the row that vdrPrinter identifies, on its own connection. Returns false when
        /// the procedure reports zero affected rows, for example when that key no longer exists.
        /// </summary>
        public bool UpdateRow(dstPrinter.tblPrinterRow vdrPrinter)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            string strConn = "";
            int i = 0;
            clsDALPrinterParameter _dalstrPrinter = new clsDALPrinterParameter();

            try
            {
                clsConnection _clsConnection = new clsConnection();
                flgIsSuccessful = _clsConnection.GetConnectionString(ref strConn);

                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConn);
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spUpdatePrinter";
                _com.CommandText = sql;
                _dalstrPrinter.SetParameter(ref _com, vdrPrinter, clsEnum.enmSQLOperation.Update);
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
        /// Runs the update on the caller's rcnn and rtrn. A zero-row result returns false but does
        /// not roll back, so earlier work in the transaction stays pending until the caller
        /// decides.
        /// </summary>
        public bool UpdateRow(dstPrinter.tblPrinterRow vdrPrinter, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flgIsSuccessful = true;
            string sql = "";
            int i = 0;
            clsDALPrinterParameter _dalstrPrinter = new clsDALPrinterParameter();

            try
            {
                SqlCommand _com = new SqlCommand();
                _com.CommandType = CommandType.StoredProcedure;
                sql = "spUpdatePrinter";
                _com.CommandText = sql;
                _dalstrPrinter.SetParameter(ref _com, vdrPrinter, clsEnum.enmSQLOperation.Update);
                _com.Connection = rcnn;
                _com.Transaction = rtrn;
                i = _com.ExecuteNonQuery();
                if (i == 0)
                {
                    flgIsSuccessful = false;
                }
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
