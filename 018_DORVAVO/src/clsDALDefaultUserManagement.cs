/*
 * Runs the insert, select, update and delete stored procedures for the default user management
 * table, with one method per operation. Each method without a connection argument gets the
 * connection string from clsConnection, opens its own connection inside a using block and runs one
 * call on it. The overloads that take a connection and a transaction run on the caller's open
 * connection instead. Row values reach the procedures through
 * clsDALDefaultUserManagementParameter, called with Insert or Update. Each method returns a bool
 * that turns false when a select loads no rows or a write touches none, and rethrows database and
 * other errors rather than turning them into false.
 */
using System;
using System.Data;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Do always create the class and methods for:
    /// - SelectRow
    /// - SelectRows
    /// - DeleteRow
    /// - DeleteRows
    /// - InsertRow
    /// - Update
    /// </summary>
    public class clsDALDefaultUserManagement
    {
        /// <summary>
        /// Loads the row the procedure returns for the given key into the caller's table; with key
        /// 42 and no such row, nothing is added and the method returns false.
        /// </summary>
        public bool SelectRow(Int32 vintPK, ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                // The connection-string result seeds the return value, and later steps can only
                // lower it, so a false here is returned even after a successful load.
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                // The using block disposes the connection on every path, including when an
                // exception skips the Close below.
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                // With CommandType StoredProcedure, SqlClient calls this procedure by name with
                // the parameters added below, so the name must exist in the target database.
                xpstrSQL = "spSelect1DefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // parameter
                xcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                // complete
                xcmd.Connection = xconn;
                xconn.Open();
                // Load adds to whatever the table already holds, so the count below includes
                // earlier rows; a table passed in non-empty never yields false here.
                rdtDefaultUserManagement.Load(xcmd.ExecuteReader());
                if (rdtDefaultUserManagement.Rows.Count == 0)
                {
                    xblnProcessed = false;
                }
                xconn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] errorRows = rdtDefaultUserManagement.GetErrors();
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Loads every row the select-all procedure returns into the caller's table; an empty
        /// result gives false, not an exception.
        /// </summary>
        public bool SelectRows(ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spSelectAllDefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // complete
                xcmd.Connection = xconn;
                xconn.Open();
                rdtDefaultUserManagement.Load(xcmd.ExecuteReader());
                if (rdtDefaultUserManagement.Rows.Count == 0)
                {
                    xblnProcessed = false;
                }
                xconn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                System.Data.DataRow[] errorRows = rdtDefaultUserManagement.GetErrors();
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Deletes the row with the given key, and the bool reflects the affected count, so a key
        /// that matches nothing returns false.
        /// </summary>
        public bool DeleteRow(Int32 vintPK)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            int xintCount = 0;
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                // Every call opens a fresh connection; SqlClient pools connections by default, so
                // reopening is cheap unless the connection string turns pooling off.
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spDelete1DefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // parameter
                xcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                // complete
                xcmd.Connection = xconn;
                xconn.Open();
                xintCount = xcmd.ExecuteNonQuery();
                // If the procedure suppresses row counts, ExecuteNonQuery returns -1, which passes
                // this check and leaves the result true.
                if (xintCount == 0)
                {
                    xblnProcessed = false;
                }
                xconn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Runs the delete-all procedure; on an already empty table the count is 0 and the method
        /// returns false.
        /// </summary>
        public bool DeleteRows()
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            int xintCount = 0;
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spDeleteAllDefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // complete
                xcmd.Connection = xconn;
                xconn.Open();
                xintCount = xcmd.ExecuteNonQuery();
                if (xintCount == 0)
                {
                    xblnProcessed = false;
                }
                xconn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Inserts one row on its own connection and hands back the new key through the ref
        /// argument; the bool reflects only the connection-string lookup, since a failed insert
        /// throws.
        /// </summary>
        public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref Int32 rintPKRowJustInserted)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            clsDALDefaultUserManagementParameter xobjMyParams = new clsDALDefaultUserManagementParameter();
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spInsertDefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // set parameters
                xobjMyParams.SetParameter(ref xcmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Insert);

                // complete
                xcmd.Connection = xconn;
                xconn.Open();
                // ExecuteScalar yields the first column of the first row, and the unboxing cast
                // needs that value to be a non-null Int32, so a null or any other numeric type
                // throws here.
                rintPKRowJustInserted = (Int32)xcmd.ExecuteScalar();
                xconn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Runs the same insert inside the caller's transaction. The caller must pass an open
        /// connection and a transaction begun on it, and remains responsible for commit, rollback
        /// and closing. Neither ref argument is reassigned.
        /// </summary>
        public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            clsDALDefaultUserManagementParameter xobjMyParams = new clsDALDefaultUserManagementParameter();
            try
            {
                // create command now to append later with additional necessary parameters
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spInsertDefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // set parameters
                xobjMyParams.SetParameter(ref xcmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Insert);

                // complete
                xcmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending transaction to carry
                // that same transaction, otherwise execution throws.
                xcmd.Transaction = rtrn;
                rintPKRowJustInserted = (Int32)xcmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Updates one row on its own connection, passing Update to the parameter builder; false
        /// means the procedure affected no row.
        /// </summary>
        public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            int xintCount = 0;
            clsDALDefaultUserManagementParameter xobjMyParams = new clsDALDefaultUserManagementParameter();
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spUpdateDefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // set parameters
                xobjMyParams.SetParameter(ref xcmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Update);

                // complete
                xcmd.Connection = xconn;
                xconn.Open();
                // Zero affected rows gives false rather than an exception, so callers can tell a
                // missing row apart from a database error.
                xintCount = xcmd.ExecuteNonQuery();
                if (xintCount == 0)
                {
                    xblnProcessed = false;
                }
                xconn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                xblnProcessed = false;
                throw err;
            }

            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Runs the update within the caller's open connection and transaction; it returns false on
        /// zero affected rows but leaves any rollback to the caller.
        /// </summary>
        public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            int xintCount = 0;
            clsDALDefaultUserManagementParameter xobjMyParams = new clsDALDefaultUserManagementParameter();
            try
            {
                // create command now to append later with additional necessary parameters
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spUpdateDefaultUserManagement";
                xcmd.CommandText = xpstrSQL;

                // set parameters
                xobjMyParams.SetParameter(ref xcmd, vdrDefaultUserManagement, clsEnum.enmSQLOperation.Update);

                // complete
                xcmd.Connection = rcnn;
                xcmd.Transaction = rtrn;
                // Runs under rtrn, so the change stays uncommitted until the caller commits.
                xintCount = xcmd.ExecuteNonQuery();
                if (xintCount == 0)
                {
                    xblnProcessed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                xblnProcessed = false;
                // A bare throw rethrows the same exception with its original stack trace.
                throw;
            }
            catch (Exception)
            {
                xblnProcessed = false;
                throw;
            }
            // return
            return xblnProcessed;
        }
    }
}
