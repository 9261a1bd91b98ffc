/*
 * Wraps the stored procedures for the temporary GL code table: read by primary key, read all rows,
 * or read by division, department or location key; delete by the same filters; and insert or
 * update either on their own or inside a caller's transaction. Standalone methods fetch a
 * connection string from clsConnection, open their own SqlConnection, run one procedure and close
 * it. The transaction overloads run on the caller's open connection and leave commit, rollback and
 * closing to the caller. Reads fill a typed table passed by ref, and writes report rows affected
 * or the new key. A false result means an empty table, zero rows affected or a false
 * connection-string lookup, while every exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows;

namespace DORVAVO
{
    public class clsDALTempGLCode
    {
        /// <summary>
        /// Get a specific record based on the primary key.
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtTempGLCode"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectRow(int vintPK,ref Datasets.Standard.dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            // Begins true and only ever drops to false. Because the catch blocks rethrow, a false
            // return can come only from the lookup below or from the row count.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";

            try
            {
                // A new clsConnection is created on every call, and the class holds no fields, so
                // no state carries over between method calls.
                clsConnection clsConnection = new clsConnection();
                // GetConnectionString writes the string through ref and returns a flag that is
                // kept as the result. A false flag therefore still yields false even after a
                // successful load.
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                // With StoredProcedure, CommandText is the procedure's name, and the parameters
                // added below are matched to its declaration by name.
                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spSelect1TempGLCode";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load appends the reader's rows to the table's existing content. When the typed
                // table defines a primary key, rows whose key already exists are merged instead of
                // added.
                rdtTempGLCode.Load(cmd.ExecuteReader());
                // Example: an empty table and a found key give Count 1 and true; a missing key
                // gives Count 0 and false. A table passed in with rows left over from an earlier
                // call stays non-empty, so the result is true whatever the procedure returned.
                if (rdtTempGLCode.Rows.Count == 0)
                {
                    blnSucceed = false;
                }       
                cnn.Close();
            }
            catch (SqlException e)
            {
                // Every catch rethrows, so the caller sees the exception, never a false from here.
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
        /// Get all of the records in this table
        /// </summary>
        /// <param name="rdtTempGLCode"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectRows(ref  Datasets.Standard.dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            // Returns false when the procedure yields no rows into an empty table. An empty GL
            // code table therefore looks the same to the caller as a failed lookup.
            bool blnSucceed = true;
            string strCommand = "";
            string lstrConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // The lookup flag becomes the starting result, as in SelectRow.
                blnSucceed = clsConnection.GetConnectionString(ref lstrConnectionString);
                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spSelectAllTempGLCode";
                cmd.CommandText = strCommand;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempGLCode.Load(cmd.ExecuteReader());
                if (rdtTempGLCode.Rows.Count == 0)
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
        /// Delete a specific  row based on the primary key.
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
                strCommand = "spDelete1TempGLCode";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure changed, or -1 if the
                // procedure sets NOCOUNT on. Only 0 counts as failure, so -1 is reported as
                // success.
                lintRowsAffected = cmd.ExecuteNonQuery();

                // Example: vintPK 15 with a matching row gives 1 and true. Once that row is
                // deleted, the same key gives 0 and false, so deleting twice returns false the
                // second time.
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
        /// Deletes the rows in the tblTempGLCode table.
        /// </summary>
        /// <returns>true on success, false on failure</returns>
        public bool DeleteRows()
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
                strCommand = "spDeleteAllTempGLCode";
                cmd.CommandText = strCommand;
                cmd.Connection = cnn;
                cnn.Open();
                // Empties the table in one procedure call. Example: 40 rows give 40 and true; a
                // table that is already empty gives 0 and false.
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
        /// Inserts a row into the database.
        /// </summary>
        /// <param name="vdrTempGLCode"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns>True on success, false on failure</returns>
        public bool InsertRow(Datasets.Standard.dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted)
        {
            // Holds the result. GetConnectionString sets it, and on the normal path nothing
            // changes it afterwards, so a finished insert returns that flag.
            bool e = true;
            String strCommand = "";
            String lstrConnectionString = "";
            // Builds the command's parameters from the row through SetParameter.
            clsDALTempGLCodeParameter clsSetParameter = new clsDALTempGLCodeParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                e = clsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spInsertTempGLCode";
                cmd.CommandText = strCommand;
                // Parameters go on before the command runs. The Insert flag selects the insert
                // form of the parameter set.
                clsSetParameter.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns,
                // and the (int) cast unboxes it. The procedure must therefore return the new key
                // as a SQL int. A DBNull or bigint value throws InvalidCastException and a null
                // throws NullReferenceException, and the catches rethrow both.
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
        /// Inserts a row into a transaction
        /// </summary>
        /// <param name="vdrTempGLCode"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>True on success, false on failure</returns>
        public bool InsertRow(Datasets.Standard.dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Runs the insert on the caller's connection and transaction. rcnn must already be
            // open and rtrn must belong to it; this method neither opens, closes, commits nor
            // rolls back.
            bool e = true;
            String strCommand = "";
            clsDALTempGLCodeParameter clsSetParameter = new clsDALTempGLCodeParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spInsertTempGLCode";
                cmd.CommandText = strCommand;
                clsSetParameter.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient rejects a command on a connection with a pending transaction unless
                // the command's Transaction is set to that transaction.
                cmd.Transaction = rtrn;

                // The returned key names a row that persists only if the caller commits rtrn;
                // after a rollback it refers to nothing.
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
        ///  Updates a row
        /// </summary>
        /// <param name="vdrTempGLCode"></param>
        /// <returns>True on success, false on failure</returns>
        public bool UpdateRow(Datasets.Standard.dstTempGLCode.tblTempGLCodeRow vdrTempGLCode)
        {
            bool e = true;
            String strCommand = "";
            String lstrConnectionString = "";
            int lintRowsAffected = 0;
            clsDALTempGLCodeParameter clsSetParameter = new clsDALTempGLCodeParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                e = clsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection cnn = new SqlConnection(lstrConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spUpdateTempGLCode";
                cmd.CommandText = strCommand;
                // The Update flag tells the helper to build the update form of the parameter set,
                // which the procedure receives by name.
                clsSetParameter.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                lintRowsAffected = (int)cmd.ExecuteNonQuery();

                // Zero rows affected returns false, for instance when the procedure finds nothing
                // to change. A -1 from a procedure that suppresses counts passes as success.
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
        /// <param name="vdrTempGLCode"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>True on success, false on failure</returns>
        public bool UpdateRow(Datasets.Standard.dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Updates inside the caller's transaction. The changed row stays locked and
            // uncommitted until the caller ends rtrn, and the connection is left as it was.
            bool e = true;
            String strCommand = "";
            int lintRowsAffected = 0;
            clsDALTempGLCodeParameter clsSetParameter = new clsDALTempGLCodeParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();

                // Uses the same procedure as the standalone update, so both paths send identical
                // parameters.
                cmd.CommandType = CommandType.StoredProcedure;
                strCommand = "spUpdateTempGLCode";
                cmd.CommandText = strCommand;
                clsSetParameter.SetParameter(ref cmd, vdrTempGLCode, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                lintRowsAffected = (int)cmd.ExecuteNonQuery();

                // Same rows-affected rule as the standalone update: only 0 gives false.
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
        /// Get all  records for a foreign key in the TempGLCode table.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtTempGLCode"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectByFKDivision(int vintFK, ref Datasets.Standard.dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            // Fetches the rows tied to one division key into the caller's table. Because Load adds
            // to the existing content, clear the table before reusing it for another division.
            // Example: division 3 with 5 rows, loaded into an empty table, gives Count 5 and true.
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
                strCommand = "spSelectByFKForTempGLCodeByDivision";
                cmd.CommandText = strCommand;
                // @lngFK carries the division key. The department and location procedures use the
                // same parameter name, so only the procedure name tells the three reads apart.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // When the typed table has a key, rows whose key is already in the table are
                // merged, not duplicated, so a repeated load can leave Count unchanged.
                rdtTempGLCode.Load(cmd.ExecuteReader());
                if (rdtTempGLCode.Rows.Count == 0)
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
        /// Get all  records for a foreign key in the TempGLCode table.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtTempGLCode"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectByFKDepartment(int vintFK, ref Datasets.Standard.dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            // Same pattern keyed on department. Example: loading department 2 (4 rows) and then
            // department 9 (no rows) into the same table leaves Count 4, so the second call still
            // returns true.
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
                strCommand = "spSelectByFKForTempGLCodeByDepartment";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempGLCode.Load(cmd.ExecuteReader());
                if (rdtTempGLCode.Rows.Count == 0)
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
        /// Get all  records for a foreign key in the TempGLCode table.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtTempGLCode"></param>
        /// <returns>True on success, false on failure</returns>
        public bool SelectByFKLocation(int vintFK, ref Datasets.Standard.dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            // Location form of the foreign-key read. Here false means the table was empty after
            // the load, not that an error occurred, since errors are rethrown.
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
                strCommand = "spSelectByFKForTempGLCodeByLocation";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempGLCode.Load(cmd.ExecuteReader());
                if (rdtTempGLCode.Rows.Count == 0)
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
        /// Delete all records for a foreign key.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>True on success, false on failure</returns>
        public bool DeleteByFKDivision(int vintFK)
        {
            // Deletes every row for one division key in a single procedure call. Example: division
            // 3 with 5 rows gives 5 and true; a division with no rows gives 0 and false.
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
                strCommand = "spDeleteByFKForTempGLCodeByDivision";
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

        /// <summary>
        /// Delete all records for a foreign key.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>True on success, false on failure</returns>
        public bool DeleteByFKDepartment(int vintFK)
        {
            // Department form of the foreign-key delete. The result only says whether the count
            // was zero, not how many rows were removed.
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
                strCommand = "spDeleteByFKForTempGLCodeByDepartment";
                cmd.CommandText = strCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Example: department 2 with 4 rows gives 4 and true; deleting department 2 again
                // gives 0 and false.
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
        /// Delete all records for a foreign key.
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>True on success, false on failure</returns>
        public bool DeleteByFKLocation(int vintFK)
        {
            // Location form of the foreign-key delete. Calling it twice for the same key returns
            // true and then false, because the second call has no rows left to remove.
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
                strCommand = "spDeleteByFKForTempGLCodeByLocation";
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
