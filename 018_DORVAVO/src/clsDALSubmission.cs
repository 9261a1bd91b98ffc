/*
 * Reads and writes the submission table through stored procedures, one method per procedure. Each
 * method that has no connection passed in asks clsConnection for a connection string, opens its
 * own SqlConnection, runs one command and closes the connection. The insert and update overloads
 * that take a connection and a transaction run on the caller's open connection and leave commit,
 * rollback and closing to the caller. Row values for inserts and updates are turned into
 * parameters by clsDALSubmissionParameter. The returned flag means the call ran and found or
 * touched rows, and every exception is rethrown.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALSubmission
    {

        #region Public Instance Methods (10 of)
        /// <summary>
        /// Selects a row from the tblSubmission table based on
        /// the primary key value that is passed in.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool SelectRow(
            int vintPK,
            ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            // The result starts from GetConnectionString's return value. An empty result then sets
            // it to false, and nothing sets it back to true.
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // The connection string comes back through the ref argument. If
                // GetConnectionString returns false, the method still goes on to use whatever
                // string it produced.
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spSelect1Submission";
                cmd.CommandText = strSQLCommand;
                // The key is sent as @lngPK, the same name that clsDALSubmissionParameter uses for
                // updates.
                cmd.Parameters.Add("@lngPK",
                    System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load merges the reader's rows into the caller's table, so rows already in the
                // table before the call are kept.
                rdtSubmission.Load(cmd.ExecuteReader());
                // Rows.Count counts the whole table, including rows that were there before the
                // call. A non-empty table passed in gives true even when the key matched nothing.
                if (rdtSubmission.Rows.Count == 0)
                {
                    blnIsSuccessful = false;
                }
                // The connection is closed only on this path. The reader is not closed first, but
                // closing the connection ends it.
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Selects all rows from the tblSubmission table.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool SelectRows(
            ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            // The flag starts from the connection-string result and turns false only when the
            // table is still empty after Load.
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // Takes no parameters, so every row the procedure returns is appended to
                // rdtSubmission.
                strSQLCommand = "spSelectAllSubmission";
                cmd.CommandText = strSQLCommand;
                cmd.Connection = cnn;
                cnn.Open();
                rdtSubmission.Load(cmd.ExecuteReader());
                // Returns false for an empty table, so a caller can't tell an empty table apart
                // from a lookup that failed unless an exception is thrown.
                if (rdtSubmission.Rows.Count == 0)
                {
                    blnIsSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes a record from the tblSubmission table
        /// by a particular primary key value that is provided.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool DeleteRow(int vintPK)
        {
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            // Holds the count returned by ExecuteNonQuery. Starting at 0 means the check below
            // fails only if the procedure reports no affected rows.
            int intRowReturned = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spDelete1Submission";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngPK",
                    System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows affected, or -1 when the procedure
                // turns off row counts (SET NOCOUNT ON). A -1 passes the zero check below and
                // counts as success.
                intRowReturned = cmd.ExecuteNonQuery();
                // Deleting a key that doesn't exist affects 0 rows and gives false rather than an
                // exception.
                if (intRowReturned == 0)
                {
                    blnIsSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes all rows from the tblSubmission table.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool DeleteRows()
        {
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            int intRowReturned = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // This deletes every submission row through one procedure call, with no filter
                // parameter.
                strSQLCommand = "spDeleteAllSubmission";
                cmd.CommandText = strSQLCommand;
                cmd.Connection = cnn;
                cnn.Open();
                intRowReturned = cmd.ExecuteNonQuery();
                // An already empty table gives false, because 0 rows are affected.
                if (intRowReturned == 0)
                {
                    blnIsSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Inserts a new row into the tblSubmission table.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted)
        {
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            // Created outside the try block. This parameter helper is shared by both insert and
            // both update overloads, so parameter names match across them.
            clsDALSubmissionParameter objDALSubmissionParameter = new clsDALSubmissionParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spInsertSubmission";
                cmd.CommandText = strSQLCommand;
                // The Insert operation leaves out @lngPK, so the procedure has to assign the key
                // itself.
                objDALSubmissionParameter.SetParameter(ref cmd,
                    vdrSubmission, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row. It must be a boxed int:
                // a null or a value of another numeric type makes the cast throw, and the
                // exception is rethrown. The result is true when the connection-string lookup
                // returned true and no exception was thrown, since nothing here checks for
                // affected rows.
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Inserts a new row into the tblSubmission table.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Does not open, close or dispose anything. The caller's connection must already be
            // open and its transaction still active.
            bool blnIsSuccessful = true;
            string strSQLString = "";
            clsDALSubmissionParameter objDALSubmissionParameter = new clsDALSubmissionParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLString = "spInsertSubmission";
                cmd.CommandText = strSQLString;
                objDALSubmissionParameter.SetParameter(ref cmd,
                    vdrSubmission, clsEnum.enmSQLOperation.Insert);
                // The caller's connection is used as given. Several inserts and updates can share
                // it inside one transaction.
                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command is enlisted in it, so this assignment is
                // required, not optional.
                cmd.Transaction = rtrn;
                // The new key is available to the caller before commit. It is only final if the
                // caller's transaction commits; a rollback discards the row.
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Updates a row in the tblSubmission table.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission)
        {
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            int intRowReturned = 0;
            // The helper adds @lngPK from the row's primary key for updates, so the row must carry
            // the key of an existing record.
            clsDALSubmissionParameter objDALSubmissionParameter = new clsDALSubmissionParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spUpdateSubmission";
                cmd.CommandText = strSQLCommand;
                // Passing Update makes the helper add @lngPK first, followed by all the column
                // parameters.
                objDALSubmissionParameter.SetParameter(ref cmd,
                    vdrSubmission, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                // An update whose key matches no row affects 0 rows and returns false. A count of
                // -1 from a procedure that turns off row counts is treated as success.
                intRowReturned = cmd.ExecuteNonQuery();
                if (intRowReturned == 0)
                {
                    blnIsSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Updates a row in the tblSubmission table.
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Unlike the standalone UpdateRow, there is no connection-string lookup, so the result
            // depends only on the affected-row count.
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            int intRowReturned = 0;
            clsDALSubmissionParameter objDALSubmissionParameter = new clsDALSubmissionParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spUpdateSubmission";
                cmd.CommandText = strSQLCommand;
                objDALSubmissionParameter.SetParameter(ref cmd,
                    vdrSubmission, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // This must be the transaction open on rcnn. Otherwise SqlClient throws when the
                // command runs, and the exception is rethrown to the caller.
                cmd.Transaction = rtrn;
                // A 0-row result returns false but doesn't roll anything back. Undoing earlier
                // work in the same transaction is up to the caller.
                intRowReturned = cmd.ExecuteNonQuery();
                if (intRowReturned == 0)
                {
                    blnIsSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Selects a row from the tblSubmission table based on
        /// the foreign key value that is passed in.  (tblSubmission.lngFKCompany);
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool SelectByFKCompany(
            int vintFK,
            ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            // Same flow as SelectRow, but filtered by company through a foreign key, so any number
            // of rows may be appended.
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spSelectByFKForSubmissionByCompany";
                cmd.CommandText = strSQLCommand;
                // The foreign-key procedures take @lngFK, not @lngPK.
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtSubmission.Load(cmd.ExecuteReader());
                // No match for the company gives false, as long as the passed-in table held no
                // earlier rows.
                if (rdtSubmission.Rows.Count == 0)
                {
                    blnIsSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes a record from the tblSubmission table
        /// by a particular foreign key value that is provided.  (tblSubmission.lngFKCompany);
        /// </summary>
        /// <returns>true if successful otherwise false</returns>
        public bool DeleteByFKCompany(int vintFK)
        {
            // Deletes all submissions for one company in a single call. The result is false only
            // when no row matched.
            bool blnIsSuccessful = true;
            string strSQLCommand = "";
            string strConnection = "";
            int intRowReturned = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnIsSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLCommand = "spDeleteByFKForSubmissionByCompany";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The affected count covers every row deleted for the company, so any positive
                // number counts as success.
                intRowReturned = cmd.ExecuteNonQuery();
                if (intRowReturned == 0)
                {
                    blnIsSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            return blnIsSuccessful;
        }
        #endregion

    }
}
