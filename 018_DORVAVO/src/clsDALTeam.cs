/*
 * Reads and writes Team rows through SQL Server stored procedures, and each method builds a
 * StoredProcedure SqlCommand and returns a bool. Methods without a connection argument take a
 * connection string from clsConnection, open their own SqlConnection and close it in a finally
 * block once the command has run. The InsertRow and UpdateRow overloads that take a connection and
 * a transaction run on the caller's open connection, and they leave commit, rollback and closing
 * to the caller. Insert and update parameters come from clsDALTeamParameter.SetParameter.
 * Exceptions are rethrown, so false only means an empty result, zero affected rows or a false
 * connection-string lookup.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstTeam;

namespace DORVAVO
{
    /// <summary>
    /// The class holds no fields, so calls share no state and one instance can serve any sequence
    /// of calls.
    /// </summary>
    public class clsDALTeam
    {
        /// <summary>
        /// Loads the Team row keyed by vintPK into the caller's table. Load adds to rows already
        /// there, so the zero-row check also counts rows rdtTeam held before the call.
        /// </summary>
        public bool SelectRow(int vintPK, ref tblTeamDataTable rdtTeam)
        {
            bool blnSuccess = true;
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // A false from GetConnectionString does not stop the method. Later steps only ever
                // set blnSuccess to false, so that false reaches the return value.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spSelect1Team";
                objSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQlConnection;
                // Open comes before the inner try, so the finally block runs only for a connection
                // that opened. An exception from Open goes straight to the outer catch blocks.
                objSQlConnection.Open();
                try
                {
                rdtTeam.Load(objSQLCommand.ExecuteReader());
                if (rdtTeam.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    // Close runs on success and on an exception, so the connection is returned to the pool.
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // GetErrors returns the rows that carry row errors, for example rows that Load
                // could not fit to the table's constraints. The exception is rethrown after this
                // call.
                DataRow[] objRows = rdtTeam.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table with every row that spSelectAllTeam returns. False means the
        /// table holds no rows afterwards.
        /// </summary>
        public bool SelectRows(ref tblTeamDataTable rdtTeam)
        {
            bool blnSuccess = true;
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spSelectAllTeam";
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                try
                {
                rdtTeam.Load(objSQLCommand.ExecuteReader());
                if (rdtTeam.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] objRows = rdtTeam.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the Team row keyed by vintPK. Zero affected rows returns false instead of
        /// throwing.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spDelete1Team";
                objSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                try
                {
                // ExecuteNonQuery gives the number of affected rows, or -1 when the procedure sets
                // NOCOUNT ON. Only exactly 0 counts as failure.
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if(intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Removes all Team rows. On an already empty table no rows are affected and the method
        /// returns false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spDeleteAllTeam";
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                try
                {
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one Team row on its own connection and passes the new key back through
        /// rintPKRowJustInserted. The bool reflects only the connection-string lookup.
        /// </summary>
        public bool InsertRow(tblTeamRow vdrTeam, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            clsDALTeamParameter objDALTeamParameter = new clsDALTeamParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spInsertTeam";
                objDALTeamParameter.SetParameter(ref objSQLCommand, vdrTeam, clsEnum.enmSQLOperation.Insert);
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                try
                {
                // The cast unboxes the first column of the first row. A null, a missing row or a
                // non-int value throws, and the finally block still closes the connection.
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
                }
                finally
                {
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts on the caller's already open connection within rtrn. This method never opens,
        /// closes, commits or rolls back, so the caller controls the whole transaction.
        /// </summary>
        public bool InsertRow(tblTeamRow vdrTeam, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTeamParameter objDALTeamParameter = new clsDALTeamParameter();
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spInsertTeam";
                objDALTeamParameter.SetParameter(ref objSQLCommand, vdrTeam, clsEnum.enmSQLOperation.Insert);
                objSQLCommand.Connection = rcnn;
                // A command that executes on a connection with a pending local transaction must
                // have Transaction set, or SqlClient throws.
                objSQLCommand.Transaction = rtrn;
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates the Team row identified by the parameters that SetParameter builds for Update.
        /// Zero affected rows returns false.
        /// </summary>
        public bool UpdateRow(tblTeamRow vdrTeam)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            int intRowsAffected = 0;
            clsDALTeamParameter objDALTeamParameter = new clsDALTeamParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spUpdateTeam";
                objDALTeamParameter.SetParameter(ref objSQLCommand, vdrTeam, clsEnum.enmSQLOperation.Update);
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                try
                {
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Performs the update on the caller's open connection and transaction. A false return for
        /// zero rows leaves the transaction for the caller to commit or roll back.
        /// </summary>
        public bool UpdateRow(tblTeamRow vdrTeam, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            int intRowsAffected = 0;
            clsDALTeamParameter objDALTeamParameter = new clsDALTeamParameter();
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spUpdateTeam";
                objDALTeamParameter.SetParameter(ref objSQLCommand, vdrTeam, clsEnum.enmSQLOperation.Update);
                objSQLCommand.Connection = rcnn;
                objSQLCommand.Transaction = rtrn;
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException)
            {
                blnSuccess = false;
                // A bare throw rethrows the caught exception with its original stack trace.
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
        /// Works like SelectRows but calls spxSelectAllTeamOrderByTeamName. The same merge and
        /// empty-table rules apply, and rows already in rdtTeam count toward the check.
        /// </summary>
        public bool SelectRowsOrderByTeamName(ref tblTeamDataTable rdtTeam)
        {
            bool blnSuccess = true;
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spxSelectAllTeamOrderByTeamName";
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                try
                {
                rdtTeam.Load(objSQLCommand.ExecuteReader());
                if (rdtTeam.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] objRows = rdtTeam.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

    }
}
