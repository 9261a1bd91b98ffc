/*
 * Reads, inserts, updates and deletes bank account rows through stored procedures, running one
 * command per method. Methods that manage their own connection ask clsConnection for a connection
 * string, open a new SqlConnection inside a using block, run the command and close the connection,
 * so no connection outlives a call. Insert and update hand the row to clsDALBankAccountParameter
 * to fill the parameters. Their overloads that take a connection and transaction run on the
 * caller's open connection instead, so several writes can share one transaction. A bool result
 * reports zero rows found or affected, and database errors and other errors are rethrown to the
 * caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so every call is independent and one instance can serve any number of calls.
    /// </summary>
    public class clsDALBankAccount
    {
        /// <summary>
        /// Loads the row keyed by vintPK into the caller's typed table, which is filled in place
        /// and never replaced. Load merges into whatever the table already holds, so the empty
        /// check counts those rows too. For example, a table holding 3 rows on entry returns true
        /// even when the key matches nothing.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstBankAccount.tblBankAccountDataTable rdtBankAccount)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                // The lookup's bool becomes the provisional result. Only a zero-row outcome later
                // forces false, so a false from here is still returned when rows do load, and the
                // method goes on to build the connection regardless.
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdSelect = new SqlCommand();
                // With StoredProcedure, CommandText holds only the procedure name, and SqlClient
                // binds parameters by name rather than by position.
                sqlcmdSelect.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelect1BankAccount";
                sqlcmdSelect.CommandText = strSQLStatement;
                // The name must match a parameter the procedure declares; an unknown name makes
                // the server reject the call with a SqlException.
                sqlcmdSelect.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlcmdSelect.Connection = sqlcnnInsert;
                // Disposal at the end of the using block closes the connection even when Open,
                // ExecuteReader or Load throws, so the explicit Close below matters only on the
                // normal path.
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // Load consumes the whole reader and matches the returned columns to the typed
                    // table's columns by name.
                    rdtBankAccount.Load(sqlcmdSelect.ExecuteReader());
                    if(rdtBankAccount.Rows.Count == 0){
                        functionReturnValue = false;
                    }
                    sqlcnnInsert.Close();
                }
                //======================================================================
            } catch (SqlException sqlex) {
                // Both handlers only rethrow, so callers receive the exception itself instead of a
                // return value.
                functionReturnValue = false;
                throw sqlex;
            } catch (Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Fills the table with everything the select-all procedure returns, with no parameters. On
        /// a table that is empty when passed in, false means the procedure returned no rows.
        /// </summary>
        public bool SelectRows(ref dstBankAccount.tblBankAccountDataTable rdtBankAccount)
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
                strSQLStatement = "spSelectAllBankAccount";
                sqlcmdSelect.CommandText = strSQLStatement;
                sqlcmdSelect.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // Uses the same merge rule as SelectRow, so passing an empty table is the way
                    // to see only this query's rows.
                    rdtBankAccount.Load(sqlcmdSelect.ExecuteReader());
                    if(rdtBankAccount.Rows.Count == 0){
                        functionReturnValue = false;
                    }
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
        /// Deletes the row keyed by vintPK. It returns false when the procedure affects nothing,
        /// for example when the key was already deleted.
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
                strSQLStatement = "spDelete1BankAccount";
                sqlcmdDelete.CommandText = strSQLStatement;
                sqlcmdDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlcmdDelete.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // ExecuteNonQuery returns the number of rows affected, and only exactly 0
                    // counts as failure. A value of -1, which ADO.NET reports when the procedure
                    // turns row counting off, passes as success.
                    intRowCount = sqlcmdDelete.ExecuteNonQuery();
                    if(intRowCount == 0){
                        functionReturnValue = false;
                    }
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
        /// Runs the delete-all procedure. An already empty table gives a count of 0 and therefore a
        /// false result, not an exception.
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
                strSQLStatement = "spDeleteAllBankAccount";
                sqlcmdDelete.CommandText = strSQLStatement;
                sqlcmdDelete.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    intRowCount = sqlcmdDelete.ExecuteNonQuery();
                    if(intRowCount == 0){
                        functionReturnValue = false;
                    }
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
        /// Inserts one row on its own connection and writes the new key into rintPKRowJustInserted.
        /// No row count is checked, so the result is true unless the connection-string lookup
        /// returned false. A failure arrives as an exception and leaves the ref argument unchanged.
        /// </summary>
        public bool InsertRow(dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            clsDALBankAccountParameter objDALBankAccountParameter = new clsDALBankAccountParameter();

            functionReturnValue = true;
            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdInsert = new SqlCommand();
                sqlcmdInsert.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spInsertBankAccount";
                sqlcmdInsert.CommandText = strSQLStatement;
                // The row's values go onto the command in Insert mode. The new key is read back
                // from the command's result, not taken from the row.
                objDALBankAccountParameter.SetParameter(ref sqlcmdInsert, vdrBankAccount, clsEnum.enmSQLOperation.Insert);
                sqlcmdInsert.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // ExecuteScalar returns the first column of the first result row, and the cast
                    // needs a boxed int. A null, a DBNull or a value of another type, such as
                    // decimal, throws instead of being assigned.
                    rintPKRowJustInserted = (int)sqlcmdInsert.ExecuteScalar();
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
        /// Performs the same insert, but on the caller's connection and transaction, which must
        /// already be open and begun. This overload opens and closes nothing and leaves commit,
        /// rollback and disposal to the caller. It skips clsConnection, so when it completes
        /// normally it returns true.
        /// </summary>
        public bool InsertRow(dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            clsDALBankAccountParameter objDALBankAccountParameter = new clsDALBankAccountParameter();

            functionReturnValue = true;
            try {
                //======================================================================
                System.Data.SqlClient.SqlCommand sqlcmdInsert = new System.Data.SqlClient.SqlCommand();
                sqlcmdInsert.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStatement = "spInsertBankAccount";
                sqlcmdInsert.CommandText = strSQLStatement;
                objDALBankAccountParameter.SetParameter(ref sqlcmdInsert, vdrBankAccount, clsEnum.enmSQLOperation.Insert);
                sqlcmdInsert.Connection = rcnn;
                // SqlClient refuses to execute a command on a connection with a pending local
                // transaction unless the command's Transaction is set to that transaction.
                sqlcmdInsert.Transaction = rtrn;
                // The key is visible only inside the caller's transaction until the caller commits
                // it.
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
        /// Updates one row through its own connection, passing Update mode to the parameter class
        /// so the row's key is part of the command. It returns false when nothing was changed.
        /// </summary>
        public bool UpdateRow(dstBankAccount.tblBankAccountRow vdrBankAccount)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            string strConnection = "";
            int intRowCount = 0;
            clsDALBankAccountParameter objDALBankAccountParameter = new clsDALBankAccountParameter();

            functionReturnValue = true;

            try {
                //======================================================================
                clsConnection objConnection = new clsConnection();
                functionReturnValue = objConnection.GetConnectionString(ref strConnection);
                SqlConnection sqlcnnInsert = new SqlConnection(strConnection);
                SqlCommand sqlcmdUpdate = new SqlCommand();
                sqlcmdUpdate.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spUpdateBankAccount";
                sqlcmdUpdate.CommandText = strSQLStatement;
                objDALBankAccountParameter.SetParameter(ref sqlcmdUpdate, vdrBankAccount, clsEnum.enmSQLOperation.Update);
                sqlcmdUpdate.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // A count of 0 means no row matched what the procedure was given. The caller
                    // sees false, not an exception.
                    intRowCount = sqlcmdUpdate.ExecuteNonQuery();
                    if(intRowCount == 0){
                        functionReturnValue = false;
                    }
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
        /// Performs the update inside rtrn on the caller's open connection. A false result rolls
        /// nothing back; deciding whether to commit stays with the caller.
        /// </summary>
        public bool UpdateRow(dstBankAccount.tblBankAccountRow vdrBankAccount, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool functionReturnValue = default(bool);
            string strSQLStatement = "";
            int intRowCount = 0;
            clsDALBankAccountParameter objDALBankAccountParameter = new clsDALBankAccountParameter();

            functionReturnValue = true;
            try {
                //======================================================================
                System.Data.SqlClient.SqlCommand sqlcmdUpdate = new System.Data.SqlClient.SqlCommand();
                sqlcmdUpdate.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStatement = "spUpdateBankAccount";
                sqlcmdUpdate.CommandText = strSQLStatement;
                objDALBankAccountParameter.SetParameter(ref sqlcmdUpdate, vdrBankAccount, clsEnum.enmSQLOperation.Update);
                sqlcmdUpdate.Connection = rcnn;
                sqlcmdUpdate.Transaction = rtrn;
                // Uses the same rule as the self-contained update: only a count of exactly 0 turns
                // the result to false.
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
        /// Loads the bank accounts whose LUBank foreign key equals vintFK. As in SelectRow, the
        /// empty check also counts rows the table held before the call.
        /// </summary>
        public bool SelectByFKLUBank(int vintFK, ref dstBankAccount.tblBankAccountDataTable rdtBankAccount)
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
                strSQLStatement = "spSelectByFKForBankAccountByLUBank";

                sqlcmdSelect.CommandText = strSQLStatement;

                // The foreign key travels as @lngFK, which differs from the @lngPK used by the
                // single-row methods.
                sqlcmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                sqlcmdSelect.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // Zero matching accounts leave the table as it was and, on an empty table,
                    // produce false.
                    rdtBankAccount.Load(sqlcmdSelect.ExecuteReader());
                    if(rdtBankAccount.Rows.Count == 0){
                        functionReturnValue = false;
                    }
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
        /// Deletes in one call every bank account linked to the given LUBank key. When none were
        /// linked, 0 rows are affected and the result is false.
        /// </summary>
        public bool DeleteByFKLUBank(int vintFK)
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
                strSQLStatement = "spDeleteByFKForBankAccountByLUBank";

                sqlcmdDelete.CommandText = strSQLStatement;

                sqlcmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                sqlcmdDelete.Connection = sqlcnnInsert;
                using (sqlcnnInsert) {
                    sqlcnnInsert.Open();
                    // Any positive count returns true, whether one linked account or many were
                    // removed.
                    intRowCount = sqlcmdDelete.ExecuteNonQuery();
                    if(intRowCount == 0){
                        functionReturnValue = false;
                    }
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

    }
}
