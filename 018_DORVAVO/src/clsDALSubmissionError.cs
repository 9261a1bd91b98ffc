/*
 * Wraps the stored procedures for the submission error table: read one row by key, read all rows,
 * or read by submission link key; delete by the same filters; and insert or update either on their
 * own or inside a caller's transaction. Each standalone method gets a connection string from
 * clsConnection, opens its own SqlConnection, runs one procedure and closes it. The transaction
 * overloads run on the caller's open connection and leave commit, rollback and closing to the
 * caller. Reads fill a typed table passed by ref. A false result comes from an empty table, zero
 * rows affected or a false connection-string lookup, because every exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows;

namespace DORVAVO
{
    public class clsDALSubmissionError
    {
        /// <summary>
        /// Get a specific record using the primary key.
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtSubmissionError"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectRow(int vintPK,ref Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
        {
            // Starts true and can only be lowered, either by the connection lookup or by an empty
            // result. The catch blocks rethrow, so their false never reaches the caller.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // The lookup's flag is kept as the result, so a false here makes the method return
                // false even when rows load.
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                // With StoredProcedure, CommandText is the procedure's name, and the parameters
                // added below are matched to the procedure's declared parameters by name.
                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spSelect1SubmissionError";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds. When
                // the typed table defines a primary key, rows with a matching key are merged
                // instead of added.
                rdtSubmissionError.Load(cmd.ExecuteReader());
                // The count also includes rows that were in the table before the call. Example: an
                // empty table and one matching row give Count 1 and true. A table already holding
                // 2 rows with no match still gives Count 2 and true, so pass an empty table when
                // testing whether a key exists.
                if (rdtSubmissionError.Rows.Count == 0)
                {
                    blnSucceed = false;
                }       
                cnn.Close();
            }
            catch (SqlException e)
            {
                blnSucceed = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucceed = false;
                throw e;
            }

            return blnSucceed;
        }
            /// <summary>
        /// Get all of the records from the tblSubmissionError table.
        /// </summary>
        /// <param name="rdtSubmissionError"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectRows(ref  Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
        {
            // An empty table in the database makes this return false, which the caller cannot tell
            // apart from a false connection-string lookup.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spSelectAllSubmissionError";
                cmd.CommandText = strCommand;
                cmd.Connection = cnn;
                cnn.Open();
                rdtSubmissionError.Load(cmd.ExecuteReader());
                if (rdtSubmissionError.Rows.Count == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                blnSucceed = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucceed = false;
                throw e;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Delete a specific record based on the primary key .
        /// </summary>
        /// <param name="vintPK"></param>
        /// <returns>True on success, false on failure</returns>
        public bool DeleteRow(int vintPK)
        {
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spDelete1SubmissionError";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure changed, or -1 when the
                // procedure turns row counts off. Only 0 is treated as failure, so -1 counts as
                // success.
                lintRowsAffected = cmd.ExecuteNonQuery();

                // Example: a key with no row gives 0 and false; a key that has its row gives 1 and
                // true.
                if (lintRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                blnSucceed = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucceed = false;
                throw e;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Deletes the rows in the tblSubmissionError table.
        /// </summary>
        /// <returns>true on success, false on failure</returns>
        public bool DeleteRows()
        {
            // Clears the table in one procedure call. If the table is already empty, 0 rows are
            // affected and the method returns false even though the call itself succeeded.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spDeleteAllSubmissionError";
                cmd.CommandText = strCommand;
                cmd.Connection = cnn;
                cnn.Open();
                // The count is the total number of rows removed. Example: 12 rows give 12 and
                // true.
                lintRowsAffected = cmd.ExecuteNonQuery();

                if (lintRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                blnSucceed = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucceed = false;
                throw e;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Inserts a new row.
        /// </summary>
        /// <param name="vdrSubmissionError"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns>True on success, false on failure</returns>
        public bool InsertRow(Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref int rintPKRowJustInserted)
        {
            // Holds the result. The connection lookup sets it, and on the normal path nothing
            // changes it afterwards, so a completed insert returns whatever GetConnectionString
            // returned.
            bool e = true;
            String strCommand = "";
            String lstrConnectionString = "";
            // Fills the command's parameters from the row through SetParameter.
            clsDALSubmissionErrorParameter clsSetParameter = new clsDALSubmissionErrorParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                e = clsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spInsertSubmissionError";
                cmd.CommandText = strCommand;
                // Parameters must be on the command before it runs. The Insert flag tells the
                // helper which operation the call is for.
                clsSetParameter.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns.
                // The cast unboxes that value, so the procedure must return the new key as a SQL
                // int; a null, DBNull or bigint value throws instead, and the catches rethrow it.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException se)
            {
                e = false;
                throw se;
            }
            catch (Exception ex)
            {
                e = false;
                throw ex;
            }

            return e;
        }


        /// <summary>
        /// Insert a new row into the database
        /// </summary>
        /// <param name="vdrSubmissionError"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>True on success, false on failure</returns>
        public bool InsertRow(Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Inserts inside a caller's transaction. The caller supplies an open connection and
            // its transaction, and commits or rolls back afterwards.
            bool e = true;
            String strCommand = "";
            clsDALSubmissionErrorParameter clsSetParameter = new clsDALSubmissionErrorParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spInsertSubmissionError";
                cmd.CommandText = strCommand;
                clsSetParameter.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Insert);
                // The connection is neither opened nor closed here; it stays in the caller's
                // hands. SqlClient requires the command to carry the transaction that is pending
                // on that connection, which is why Transaction is set next.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                // The returned key points to a row that persists only if the caller later commits
                // rtrn.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException se)
            {
                e = false;
                throw se;
            }
            catch (Exception ex)
            {
                e = false;
                throw ex;
            }

            return e;
        }

        /// <summary>
        /// Updates a row
        /// </summary>
        /// <param name="vdrSubmissionError"></param>
        /// <returns>True on success, false on failure</returns>
        public bool UpdateRow(Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError)
        {
            bool e = true;
            String strCommand = "";
            String lstrConnectionString = "";
            int lintRowsAffected = 0;
            clsDALSubmissionErrorParameter clsSetParameter = new clsDALSubmissionErrorParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                e = clsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spUpdateSubmissionError";
                cmd.CommandText = strCommand;
                // The Update flag tells the helper to build the update form of the parameter set.
                clsSetParameter.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                lintRowsAffected = (int)cmd.ExecuteNonQuery();

                // A zero count returns false. A procedure that suppresses row counts reports -1,
                // which passes this test.
                if (lintRowsAffected == 0)
                {
                    e = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                e = false;
                throw se;
            }
            catch (Exception ex)
            {
                e = false;
                throw ex;
            }

            return e;
        }

        /// <summary>
        /// Updates a row
        /// </summary>
        /// <param name="vdrSubmissionError"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>True on success, false on failure</returns>
        public bool UpdateRow(Datasets.Standard.dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Runs the same update on the caller's connection and transaction. Nothing is opened
            // or closed here, and the change stays uncommitted until the caller commits rtrn.
            bool e = true;
            String strCommand = "";
            int lintRowsAffected = 0;
            clsDALSubmissionErrorParameter clsSetParameter = new clsDALSubmissionErrorParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spUpdateSubmissionError";
                cmd.CommandText = strCommand;
                clsSetParameter.SetParameter(ref cmd, vdrSubmissionError, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // Locks that SQL Server takes for this update stay held until the caller ends
                // rtrn.
                lintRowsAffected = (int)cmd.ExecuteNonQuery();

                if (lintRowsAffected == 0)
                {
                    e = false;
                }
            }
            catch (SqlException se)
            {
                e = false;
                throw se;
            }
            catch (Exception ex)
            {
                e = false;
                throw ex;
            }

            return e;
        }

        /// <summary>
        /// Get all  records for a foreign key using the primary key in the tblSubmissionLink table.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtSubmissionError"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectByFKSubmissionLink(int vintFK, ref Datasets.Standard.dstSubmissionError.tblSubmissionErrorDataTable rdtSubmissionError)
        {
            // Like SelectRow, this adds rows to whatever the table already holds, so the count
            // covers the whole table. Example: link key 7 with 3 linked rows, loaded into an empty
            // table, gives Count 3 and true.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spSelectByFKForSubmissionErrorBySubmissionLink";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtSubmissionError.Load(cmd.ExecuteReader());
                if (rdtSubmissionError.Rows.Count == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                blnSucceed = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucceed = false;
                throw e;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Delete all records for a foreign key on the primary key in the tblSubmissionLink table.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>True on success, false on failure</returns>
        public bool DeleteByFKSubmissionLink(int vintFK)
        {
            // Removes every error row for one link key in a single call. Example: 3 linked rows
            // give 3 and true; a key with no rows gives 0 and false.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spDeleteByFKForSubmissionErrorBySubmissionLink";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                lintRowsAffected = cmd.ExecuteNonQuery();

                if (lintRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                blnSucceed = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucceed = false;
                throw e;
            }

            return blnSucceed;
        }

    }
}
