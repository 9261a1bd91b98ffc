/*
 * Selects, inserts, updates and deletes CIS monthly return rows through stored procedures,
 * including selecting and deleting by company key. Self-contained methods get a connection string
 * from clsConnection, open a fresh SqlConnection and close it in a finally block once the command
 * has run. Open sits before that inner try, so a connection that fails to open is never closed
 * there. The overloads that take a connection and transaction run on the caller's connection
 * without opening or closing it. clsDALCISMonthlyReturnParameter places row values on insert and
 * update commands. Callers get false for zero rows found or affected, and exceptions are rethrown
 * unchanged in type.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so an instance carries no state between calls and can be created per call or
    /// shared.
    /// </summary>
    public class clsDALCISMonthlyReturn
    {
        /// <summary>
        /// Loads the monthly return keyed by vintPK into the caller's typed table, filling it in
        /// place. The method returns false only when the table is empty after loading, and rows it
        /// held on entry count toward that.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                // This bool is the starting result. If the lookup reports false, the method still
                // continues, and the false survives unless an exception replaces it.
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                // The connection is not inside a using block; the finally block below is what
                // closes it.
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdSelect = new SqlCommand();
                sqlcmdSelect.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelect1CISMonthlyReturn";
                sqlcmdSelect.CommandText = strSQLStatement;
                sqlcmdSelect.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlcmdSelect.Connection = sqlcnnInsert;
                // A failure to open goes straight to the outer handlers without entering the inner
                // try.
                sqlcnnInsert.Open();
                try {
                // Load merges the reader's rows into the table, matching columns by name, and
                // consumes the reader fully.
                rdtCISMonthlyReturn.Load(sqlcmdSelect.ExecuteReader());
                if(rdtCISMonthlyReturn.Rows.Count == 0){
                    functionReturnValue = false;
                }
                } finally {
                    // Runs whether Load succeeds or throws, so the connection is closed before any
                    // exception reaches the outer catch blocks.
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                // The handlers rethrow, so SqlException and other exceptions both reach the caller
                // with their own type.
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Loads every monthly return the select-all procedure produces. On a table that starts
        /// empty, false means there were none.
        /// </summary>
        public bool SelectRows(ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdSelect = new SqlCommand();
                sqlcmdSelect.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectAllCISMonthlyReturn";
                sqlcmdSelect.CommandText = strSQLStatement;
                sqlcmdSelect.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                // Rows already in the table stay, so an empty table should be passed in to see
                // only this result.
                rdtCISMonthlyReturn.Load(sqlcmdSelect.ExecuteReader());
                if(rdtCISMonthlyReturn.Rows.Count == 0){
                    functionReturnValue = false;
                }
                } finally {
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Deletes the monthly return keyed by vintPK. It returns false when no row had that key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            int intRowCount = 0;

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdDelete = new SqlCommand();
                sqlcmdDelete.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDelete1CISMonthlyReturn";
                sqlcmdDelete.CommandText = strSQLStatement;
                sqlcmdDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlcmdDelete.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                // The procedure's affected-row count decides the result: 0 gives false, and any
                // other value, including -1 when row counting is off, gives true.
                intRowCount = sqlcmdDelete.ExecuteNonQuery();
                if(intRowCount == 0){
                    functionReturnValue = false;
                }
                } finally {
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Removes all monthly returns in one procedure call. With nothing to delete the count is
        /// 0, so an empty table yields false.
        /// </summary>
        public bool DeleteRows()
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            int intRowCount = 0;

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdDelete = new SqlCommand();
                sqlcmdDelete.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteAllCISMonthlyReturn";
                sqlcmdDelete.CommandText = strSQLStatement;
                sqlcmdDelete.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                intRowCount = sqlcmdDelete.ExecuteNonQuery();
                if(intRowCount == 0){
                    functionReturnValue = false;
                }
                } finally {
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Inserts one monthly return on its own connection and returns the new key through
        /// rintPKRowJustInserted. Nothing checks rows affected, so success is true unless the
        /// connection-string lookup said false.
        /// </summary>
        public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            clsDALCISMonthlyReturnParameter objDALCISMonthlyReturnParameter = new clsDALCISMonthlyReturnParameter();

            functionReturnValue = true;
            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdInsert = new SqlCommand();
                sqlcmdInsert.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spInsertCISMonthlyReturn";
                sqlcmdInsert.CommandText = strSQLStatement;
                // Insert mode is passed to the parameter class, and the key comes back from
                // ExecuteScalar rather than from the row.
                objDALCISMonthlyReturnParameter.SetParameter(ref sqlcmdInsert, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Insert);
                sqlcmdInsert.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                // The cast succeeds only for a boxed int. A null, DBNull or decimal result throws,
                // and the finally still closes the connection.
                rintPKRowJustInserted = (int)sqlcmdInsert.ExecuteScalar();
                } finally {
                    // Placed after ExecuteScalar so that the key is assigned before the connection
                    // closes.
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;

        }

        /// <summary>
        /// Performs the insert on the caller's connection within rtrn; the connection must already
        /// be open and the transaction begun. Nothing is opened, closed, committed or rolled back
        /// here, so several writes can be grouped under one commit by the caller.
        /// </summary>
        public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            clsDALCISMonthlyReturnParameter objDALCISMonthlyReturnParameter = new clsDALCISMonthlyReturnParameter();

            functionReturnValue = true;
            try {
                //======================================================================
                System.Data.SqlClient.SqlCommand sqlcmdInsert = new System.Data.SqlClient.SqlCommand();
                sqlcmdInsert.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStatement = "spInsertCISMonthlyReturn";
                sqlcmdInsert.CommandText = strSQLStatement;
                objDALCISMonthlyReturnParameter.SetParameter(ref sqlcmdInsert, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Insert);
                sqlcmdInsert.Connection = rcnn;
                // Without this, SqlClient rejects execution on a connection that has a pending
                // local transaction.
                sqlcmdInsert.Transaction = rtrn;
                rintPKRowJustInserted = (int)sqlcmdInsert.ExecuteScalar();
                //======================================================================
            } catch (System.Data.SqlClient.SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Updates one monthly return on its own connection in Update mode and returns false when
        /// the procedure changes no row.
        /// </summary>
        public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            int intRowCount = 0;
            clsDALCISMonthlyReturnParameter objDALCISMonthlyReturnParameter = new clsDALCISMonthlyReturnParameter();

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdUpdate = new SqlCommand();
                sqlcmdUpdate.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spUpdateCISMonthlyReturn";
                sqlcmdUpdate.CommandText = strSQLStatement;
                objDALCISMonthlyReturnParameter.SetParameter(ref sqlcmdUpdate, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Update);
                sqlcmdUpdate.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                // For example, a key that no longer exists gives a count of 0 and a false result,
                // with no exception.
                intRowCount = sqlcmdUpdate.ExecuteNonQuery();
                if(intRowCount == 0){
                    functionReturnValue = false;
                }
                } finally {
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Performs the update inside the caller's transaction. A false result leaves rtrn active,
        /// and the caller chooses whether to commit or roll back.
        /// </summary>
        public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            int intRowCount = 0;
            clsDALCISMonthlyReturnParameter objDALCISMonthlyReturnParameter = new clsDALCISMonthlyReturnParameter();

            functionReturnValue = true;
            try {
                //======================================================================
                System.Data.SqlClient.SqlCommand sqlcmdUpdate = new System.Data.SqlClient.SqlCommand();
                sqlcmdUpdate.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStatement = "spUpdateCISMonthlyReturn";
                sqlcmdUpdate.CommandText = strSQLStatement;
                objDALCISMonthlyReturnParameter.SetParameter(ref sqlcmdUpdate, vdrCISMonthlyReturn, clsEnum.enmSQLOperation.Update);
                sqlcmdUpdate.Connection = rcnn;
                sqlcmdUpdate.Transaction = rtrn;
                // Only the count decides the result, because this overload never consults
                // clsConnection.
                intRowCount = sqlcmdUpdate.ExecuteNonQuery();
                if(intRowCount == 0){
                    functionReturnValue = false;
                }
                //======================================================================
            } catch (System.Data.SqlClient.SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Loads the monthly returns whose company foreign key equals vintFK, so several rows may
        /// come back for one key.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdSelect = new SqlCommand();
                sqlcmdSelect.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectByFKForCISMonthlyReturnByCompany";

                sqlcmdSelect.CommandText = strSQLStatement;

                // The company key is bound as @lngFK, unlike the @lngPK of the single-row methods.
                sqlcmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                sqlcmdSelect.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                // If the company has no returns and the table started empty, the result is false;
                // rows present beforehand keep it true.
                rdtCISMonthlyReturn.Load(sqlcmdSelect.ExecuteReader());
                if(rdtCISMonthlyReturn.Rows.Count == 0){
                    functionReturnValue = false;
                }
                } finally {
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Deletes all monthly returns linked to one company key in a single call. The result is
        /// false only when none existed.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            int intRowCount = 0;

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdDelete = new SqlCommand();
                sqlcmdDelete.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteByFKForCISMonthlyReturnByCompany";

                sqlcmdDelete.CommandText = strSQLStatement;

                sqlcmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                sqlcmdDelete.Connection = sqlcnnInsert;
                sqlcnnInsert.Open();
                try {
                // Any positive count, from one row to many, returns true.
                intRowCount = sqlcmdDelete.ExecuteNonQuery();
                if(intRowCount == 0){
                    functionReturnValue = false;
                }
                } finally {
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                // Exceptions other than SqlException, such as a failing connection-string lookup,
                // pass through here.
                throw ex;
            }

            return functionReturnValue;
        }

    }
}
