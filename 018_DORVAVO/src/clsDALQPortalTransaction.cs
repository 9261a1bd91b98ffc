/*
 * Runs select, delete, insert and update operations on QPortalTransaction rows through stored
 * procedures, either by primary key or over all rows. Self-contained methods get a connection
 * string from clsConnection, open a private connection for one command and close it. The overloads
 * that take rcnn and rtrn run on the caller's open connection inside its transaction and leave
 * commit, rollback and closing to the caller. Selects fill the typed table passed in and return
 * false if it is empty afterwards; deletes and updates return false on zero affected rows; inserts
 * pass the new key back by ref. All exceptions are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALQPortalTransaction
    {

        /// <summary>
        /// Loads the row with key vintPK into the caller's table. The result starts as the
        /// connection-string lookup's flag and becomes false if the table has no rows after
        /// loading.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection selectConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spSelect1QPortalTransaction";
                command.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                command.Connection = selectConnection;
                selectConnection.Open();
                // Load adds to the table's existing contents, so the row count tested next covers
                // rows the table held before the call as well as new ones. Pass an empty table if
                // the flag should reflect this query alone.
                rdtQPortalTransaction.Load(command.ExecuteReader());
                if (rdtQPortalTransaction.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                selectConnection.Close();
                // Returning inside the try means a successful call exits here, and the catches all
                // rethrow.
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Unfiltered load. Returns false only when the table is still empty after the procedure's
        /// rows arrive.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection selectConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spSelectAllQPortalTransaction";
                command.Connection = selectConnection;
                selectConnection.Open();
                rdtQPortalTransaction.Load(command.ExecuteReader());
                if (rdtQPortalTransaction.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                selectConnection.Close();
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Deletes by key, and the ExecuteNonQuery count decides the flag. Deleting key 5 when the
        /// procedure affects 0 rows returns false; 1 affected row leaves the lookup's flag
        /// unchanged.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int numRowsAffected = 0;
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection deleteConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spDelete1QPortalTransaction";
                command.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                command.Connection = deleteConnection;
                deleteConnection.Open();
                numRowsAffected = command.ExecuteNonQuery();
                if (numRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                deleteConnection.Close();
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Delete-all with no parameters. Zero affected rows yields false without any exception.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string connectionString = "";
            int numRowsAffected = 0;
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection deleteConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spDeleteAllQPortalTransaction";
                command.Connection = deleteConnection;
                deleteConnection.Open();
                numRowsAffected = command.ExecuteNonQuery();
                if (numRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                deleteConnection.Close();
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Inserts on a private connection and returns the lookup's flag, because no count is
        /// checked. The new key arrives through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string connectionString = "";
            DORVAVO.clsDALQPortalTransactionParameter clsDALQPortalTransactionParameter = new DORVAVO.clsDALQPortalTransactionParameter();
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection insertConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spInsertQPortalTransaction";
                // SetParameter is the only source of the command's parameters and receives the
                // Insert operation. It runs before the connection is attached or opened.
                clsDALQPortalTransactionParameter.SetParameter(ref command, vdrQPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Insert);
                command.Connection = insertConnection;
                insertConnection.Open();
                // The scalar must be a boxed int. A null or another numeric type makes the cast
                // throw, which leaves rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)command.ExecuteScalar();
                insertConnection.Close();
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Runs the same insert on the caller's connection and transaction, which must already be
        /// open and begun. This method never opens, commits or closes them, and it does not
        /// reassign either ref argument.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALQPortalTransactionParameter clsDALQPortalTransactionParameter = new DORVAVO.clsDALQPortalTransactionParameter();
            try
            {
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spInsertQPortalTransaction";
                clsDALQPortalTransactionParameter.SetParameter(ref command, vdrQPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Insert);
                command.Connection = rcnn;
                command.Transaction = rtrn;
                // If the cast throws, the procedure has already run inside rtrn, so the caller
                // must roll back or commit it.
                rintPKRowJustInserted = (int)command.ExecuteScalar();
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Updates one row on a private connection. Returns false when the procedure reports zero
        /// affected rows.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int numRowsAffected = 0;
            DORVAVO.clsDALQPortalTransactionParameter clsDALQPortalTransactionParameter = new DORVAVO.clsDALQPortalTransactionParameter();
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection updateConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spUpdateQPortalTransaction";
                clsDALQPortalTransactionParameter.SetParameter(ref command, vdrQPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Update);
                command.Connection = updateConnection;
                updateConnection.Open();
                // Only an exact zero flips the flag. A negative count, which SqlClient returns
                // when row counting is switched off, leaves the flag as the lookup set it.
                numRowsAffected = command.ExecuteNonQuery();
                if (numRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                updateConnection.Close();
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }

        /// <summary>
        /// Transactional update. A false result only reports zero affected rows and does not undo
        /// anything, so commit or rollback stays with the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            int numRowsAffected = 0;
            DORVAVO.clsDALQPortalTransactionParameter clsDALQPortalTransactionParameter = new DORVAVO.clsDALQPortalTransactionParameter();
            try
            {
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spUpdateQPortalTransaction";
                clsDALQPortalTransactionParameter.SetParameter(ref command, vdrQPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Update);
                // rtrn must belong to rcnn; otherwise SqlClient throws when the command executes.
                command.Connection = rcnn;
                command.Transaction = rtrn;
                numRowsAffected = command.ExecuteNonQuery();
                if (numRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                return blnSuccess;
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
        }
    }

}
