/*
 * Runs the error log table's stored procedures to select one row or all rows, delete one row or
 * all rows, insert, and update, each through a SqlCommand of type StoredProcedure. Six of the
 * eight methods get a connection string from clsConnection, open their own SqlConnection, run one
 * command and close it. The InsertRow and UpdateRow overloads that take a connection and
 * transaction instead run on the caller's open connection within its transaction and neither close
 * nor commit them. Insert and update parameters are filled by
 * clsDALErrorLogParameter.SetParameter, which is given the operation type. Each method returns a
 * Boolean, plus a filled table or a new key through ref arguments, and rethrows any exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    public class clsDALErrorLog
    {

      #region SelectRow
        public Boolean SelectRow(int vintPK, ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            String strConnectionString = "";

            try
            {
                clsConnection cnnEntity = new clsConnection();
                blnSuccess = cnnEntity.GetConnectionString(ref strConnectionString);

                // A new connection is created for each call and closed after the command; it is
                // not shared with the other methods of this class.
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spSelect1ErrorLog";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtErrorLog.Load(cmd.ExecuteReader());
                if (rdtErrorLog.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // SelectRow
      #endregion SelectRow

      #region SelectRows
        /// <summary>
        /// Follows the same pattern as SelectRow but with no key parameter. Every row returned by
        /// spSelectAllErrorLog is loaded, and an empty log yields false only if the caller's table
        /// started empty.
        /// </summary>
        public Boolean SelectRows(ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            String strConnectionString = "";

            try
            {
                clsConnection cnnEntity = new clsConnection();
                blnSuccess = cnnEntity.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spSelectAllErrorLog";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                rdtErrorLog.Load(cmd.ExecuteReader());
                if (rdtErrorLog.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // SelectRows
      #endregion SelectRows

      #region DeleteRow
        /// <summary>
        /// Returns false when ExecuteNonQuery reports zero affected rows, meaning no row had that
        /// key. If the procedure turns off row counts with SET NOCOUNT ON, ExecuteNonQuery returns
        /// -1, which this check treats as success.
        /// </summary>
        public Boolean DeleteRow(Int32 vintPK)
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            String strConnectionString = "";
            Int32 intRows = 0;
            try
            {
                clsConnection cnnEntity = new clsConnection();
                blnSuccess = cnnEntity.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spDelete1ErrorLog";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                intRows = (Int32)cmd.ExecuteNonQuery();

                if (intRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // DeleteRow
      #endregion DeleteRow

      #region DeleteRows
        /// <summary>
        /// Deletes every row through spDeleteAllErrorLog with no parameters. An already empty log
        /// gives zero affected rows and so returns false.
        /// </summary>
        public Boolean DeleteRows()
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            String strConnectionString = "";
            Int32 intRows = 0;
            try
            {
                clsConnection cnnEntity = new clsConnection();
                blnSuccess = cnnEntity.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spDeleteAllErrorLog";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                intRows = (Int32)cmd.ExecuteNonQuery();

                if (intRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // DeleteRows
      #endregion DeleteRows

      #region InsertRow
        /// <summary>
        /// Inserts one row on a private connection and returns the new key through
        /// rintPKRowJustInserted. The key is whatever the procedure returns as the first column of
        /// its first row. The (int) cast is an unboxing cast, so a returned decimal or bigint, or a
        /// null when no row comes back, throws and is rethrown instead of being converted.
        /// </summary>
        public Boolean InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref Int32 rintPKRowJustInserted)
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            String strConnectionString = "";
            clsDALErrorLogParameter clsParameter = new clsDALErrorLogParameter();

            try
            {
                clsConnection cnnEntity = new clsConnection();
                blnSuccess = cnnEntity.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spInsertErrorLog";
                cmd.CommandText = strStoredProcedure;
                // All parameters must be in place before ExecuteScalar runs. Passing Insert tells
                // SetParameter which operation the command is for.
                clsParameter.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // InsertRow
        /// <summary>
        /// Runs the same insert on the caller's connection, which must already be open, with rtrn
        /// begun on it. Nothing is opened, closed, committed or rolled back here, so the caller
        /// decides the outcome of the whole transaction. rcnn and rtrn are passed by ref but never
        /// reassigned.
        /// </summary>
        public Boolean InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref Int32 rintPKRowJustInserted,
                                  ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            clsDALErrorLogParameter clsParameter = new clsDALErrorLogParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertErrorLog";
                cmd.CommandText = strStoredProcedure;
                clsParameter.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient refuses to execute a command on a connection with a pending local
                // transaction unless Transaction is set to that transaction, so this assignment is
                // required.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // InsertRow
    #endregion InsertRow

      #region UpdateRow
        /// <summary>
        /// Sends the row to spUpdateErrorLog, passing Update to SetParameter. Zero affected rows
        /// means no row matched, and the method then returns false.
        /// </summary>
        public Boolean UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog)
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            String strConnectionString = "";
            Int32 intRows = 0;
            clsDALErrorLogParameter clsParameter = new clsDALErrorLogParameter();

            try
            {
                clsConnection cnnEntity = new clsConnection();
                blnSuccess = cnnEntity.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spUpdateErrorLog";
                cmd.CommandText = strStoredProcedure;
                clsParameter.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intRows = (Int32)cmd.ExecuteNonQuery();

                if (intRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }

            return blnSuccess;
        } // UpdateRow
        /// <summary>
        /// Runs the same update on the caller's open connection inside rtrn. A false result rolls
        /// nothing back, so the caller has to check it before committing.
        /// </summary>
        public Boolean UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog , ref SqlConnection rcnn, ref SqlTransaction rtrn )
        {
            Boolean blnSuccess = true;
            String strStoredProcedure = "";
            Int32 intRows = 0;
            clsDALErrorLogParameter clsParameter = new clsDALErrorLogParameter();

            try
            {
      
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateErrorLog";
                cmd.CommandText = strStoredProcedure;
                clsParameter.SetParameter(ref cmd, vdrErrorLog, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn; 
                intRows = (Int32)cmd.ExecuteNonQuery();
                if (intRows == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }

            // Both catch blocks rethrow, so this line is reached only after a successful update or
            // a zero-row update.
            return blnSuccess;
        } // UpdateRow
      #endregion UpdateRow
    } // clsDALErrorLog
} // DORVAVO
