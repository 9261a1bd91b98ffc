/*
 * Runs stored procedures against the department costing table: select and delete by key or for all
 * rows, insert and update in two forms, and select and delete filtered by an employee or
 * department foreign key. Methods without a connection argument build their own connection from
 * clsConnection's string and dispose it when done. The insert and update overloads that take a
 * connection and transaction run on the caller's connection and never open or close it. Row values
 * become parameters through clsDALDepartmentCostingParameter, called with Insert or Update before
 * execution. Each method returns false when nothing was loaded or affected, and rethrows every
 * exception.
 */
using System;
using System.Data;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    public class clsDALDepartmentCosting
    {
        public bool SelectRow(Int32 vintPK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                // A false from the connection-string lookup is carried into the return even if the
                // query then finds rows, because no later step sets the value back to true.
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                // The using block disposes the connection on every path, including when an
                // exception skips the Close below.
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                    System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                    // details
                    xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                    // With CommandType StoredProcedure, only this name is sent as command text, so
                    // it must match a procedure in the target database.
                    xpstrSQL = "spSelect1DepartmentCosting";
                    xcmd.CommandText = xpstrSQL;

                    // parameter
                    xcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    // Load consumes the reader and appends rows to, or merges them into, rows
                    // already in the table; pass an empty table if the bool is to mean the key was
                    // found.
                    rdtDepartmentCosting.Load(xcmd.ExecuteReader());
                    if (rdtDepartmentCosting.Rows.Count == 0)
                    {
                        xblnProcessed = false;
                    }
                    // Close is reached only on success; on the exception path the using block's
                    // dispose releases the connection.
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
        /// Fills the caller's table with every row the select-all procedure returns; an empty
        /// database table gives false, as does a failed connection-string lookup.
        /// </summary>
        public bool SelectRows(ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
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
                    xpstrSQL = "spSelectAllDepartmentCosting";
                    xcmd.CommandText = xpstrSQL;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    rdtDepartmentCosting.Load(xcmd.ExecuteReader());
                    if (rdtDepartmentCosting.Rows.Count == 0)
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
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                    System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                    // details
                    xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                    xpstrSQL = "spDelete1DepartmentCosting";
                    xcmd.CommandText = xpstrSQL;

                    // parameter
                    xcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    xintCount = xcmd.ExecuteNonQuery();
                    // A procedure that suppresses counts makes ExecuteNonQuery return -1, which is
                    // not 0, so such a procedure always reports true here.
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
        /// Clears the table through the delete-all procedure; an already empty table gives a count
        /// of 0 and a false result, not an error.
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
                    // No parameters are added, so the procedure receives no filter value.
                    xpstrSQL = "spDeleteAllDepartmentCosting";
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
        /// Inserts one row on a fresh connection and returns the new key through
        /// rintPKRowJustInserted. That ref value is written only when ExecuteScalar and the cast
        /// succeed, so after an exception the caller's variable keeps its old value.
        /// </summary>
        public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref Int32 rintPKRowJustInserted)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            clsDALDepartmentCostingParameter xobjMyParams = new clsDALDepartmentCostingParameter();
            try
            {
                // connection
                clsConnection xobjConn = new clsConnection();
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                    // A new command is built on each call and the class has no fields, so
                    // instances hold no state and are interchangeable.
                    System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                    // details
                    xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                    xpstrSQL = "spInsertDepartmentCosting";
                    xcmd.CommandText = xpstrSQL;

                    // set parameters
                    xobjMyParams.SetParameter(ref xcmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Insert);

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    // The first column of the first result row must be a non-null Int32 for this
                    // unboxing cast; a null or a value of another numeric type throws.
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
        /// Runs the same insert inside the caller's transaction. The caller must supply an open
        /// connection and a transaction begun on it, and keeps responsibility for commit, rollback
        /// and closing. Neither ref argument is reassigned.
        /// </summary>
        public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            clsDALDepartmentCostingParameter xobjMyParams = new clsDALDepartmentCostingParameter();
            try
            {
                // create command now to append later with additional necessary parameters
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spInsertDepartmentCosting";
                xcmd.CommandText = xpstrSQL;

                // set parameters
                xobjMyParams.SetParameter(ref xcmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Insert);

                // complete
                xcmd.Connection = rcnn;
                // SqlClient throws at execution unless a command on a connection with a pending
                // transaction carries that same transaction.
                xcmd.Transaction = rtrn;
                // Nothing here commits; if the caller rolls back, the key already returned refers
                // to a row that no longer exists.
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
        /// Updates one row on its own connection; the bool is false when the procedure affects no
        /// row or the connection-string lookup failed.
        /// </summary>
        public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            string xcnstr = "";
            int xintCount = 0;
            clsDALDepartmentCostingParameter xobjMyParams = new clsDALDepartmentCostingParameter();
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
                    xpstrSQL = "spUpdateDepartmentCosting";
                    xcmd.CommandText = xpstrSQL;

                    // set parameters
                    xobjMyParams.SetParameter(ref xcmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Update);

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    // An update that matches no row returns 0 and a false result, so callers can
                    // tell a missing row apart from a database error, which throws instead.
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
        /// Runs the update on the caller's open connection and transaction; the method neither
        /// opens, commits nor closes anything.
        /// </summary>
        public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // declarations
            bool xblnProcessed = true;
            string xpstrSQL = "";
            int xintCount = 0;
            clsDALDepartmentCostingParameter xobjMyParams = new clsDALDepartmentCostingParameter();

            try
            {
                // create command now to append later with additional necessary parameters
                System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                // details
                xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                xpstrSQL = "spUpdateDepartmentCosting";
                xcmd.CommandText = xpstrSQL;

                // set parameters
                xobjMyParams.SetParameter(ref xcmd, vdrDepartmentCosting, clsEnum.enmSQLOperation.Update);

                // complete
                xcmd.Connection = rcnn;
                xcmd.Transaction = rtrn;
                // The update runs under rtrn, and a false result undoes nothing, so the caller
                // decides whether to roll back.
                xintCount = xcmd.ExecuteNonQuery();
                if (xintCount == 0)
                {
                    xblnProcessed = false;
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
        /// Loads the rows the by-employee procedure returns for vintFK; unlike SelectRow this can
        /// load many rows, and any count above zero gives true.
        /// </summary>
        public bool SelectByFKEmployee(Int32 vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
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
                    xpstrSQL = "spSelectByFKForDepartmentCostingByEmployee";
                    xcmd.CommandText = xpstrSQL;

                    // parameter
                    xcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    // Calling this and SelectByFKDepartment on the same table accumulates both
                    // results, and the count then covers both.
                    rdtDepartmentCosting.Load(xcmd.ExecuteReader());
                    if (rdtDepartmentCosting.Rows.Count == 0)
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
        /// Loads the rows the by-department procedure returns for vintFK into the caller's table;
        /// with no match and an empty table passed in, the result is false.
        /// </summary>
        public bool SelectByFKDepartment(Int32 vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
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
                    xpstrSQL = "spSelectByFKForDepartmentCostingByDepartment";
                    xcmd.CommandText = xpstrSQL;

                    // parameter
                    xcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    rdtDepartmentCosting.Load(xcmd.ExecuteReader());
                    if (rdtDepartmentCosting.Rows.Count == 0)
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
                // The caught exception is rethrown with its type unchanged, so the caller sees the
                // database or other error directly.
                throw err;
            }
            // return
            return xblnProcessed;
        }

        /// <summary>
        /// Deletes every row the by-employee delete procedure matches for vintFK. With three
        /// matching rows the count is 3 and the result is true; with none, the result is false.
        /// </summary>
        public bool DeleteByFKEmployee(Int32 vintFK)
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
                    xpstrSQL = "spDeleteByFKForDepartmentCostingByEmployee";
                    xcmd.CommandText = xpstrSQL;

                    // parameter
                    xcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    // The count is the total across all statements the procedure runs, so rows
                    // changed by any other statement in it are added in.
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
        /// Deletes every row the by-department delete procedure matches for vintFK on a fresh
        /// connection, and returns false when none were affected.
        /// </summary>
        public bool DeleteByFKDepartment(Int32 vintFK)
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
                // As in each method here, the connection-string result becomes the starting return
                // value.
                xblnProcessed = xobjConn.GetConnectionString(ref xcnstr);
                using (System.Data.SqlClient.SqlConnection xconn = new System.Data.SqlClient.SqlConnection(xcnstr))
                {
                    System.Data.SqlClient.SqlCommand xcmd = new System.Data.SqlClient.SqlCommand();

                    // details
                    xcmd.CommandType = System.Data.CommandType.StoredProcedure;
                    // The department variant differs from the employee one only in the procedure
                    // name; both send the same @lngFK parameter.
                    xpstrSQL = "spDeleteByFKForDepartmentCostingByDepartment";
                    xcmd.CommandText = xpstrSQL;

                    // parameter
                    xcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                    // complete
                    xcmd.Connection = xconn;
                    xconn.Open();
                    xintCount = xcmd.ExecuteNonQuery();
                    if (xintCount == 0)
                    {
                        // A false here means nothing matched the department value, for example a
                        // department with no costing rows; it is not an error.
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
                // Failures are rethrown rather than returned as false, so they never show up as a
                // false result.
                throw err;
            }
            // return
            return xblnProcessed;
        }
    }
}
