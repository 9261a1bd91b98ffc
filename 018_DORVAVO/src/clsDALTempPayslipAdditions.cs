/*
 * Wraps stored procedures for the temporary payslip additions table in methods that return a bool.
 * Reads fill a typed DataTable that the caller supplies. Deletes and updates report whether any
 * row was affected, and inserts return the new key through a ref parameter. Most methods get a
 * connection string from clsConnection, open their own SqlConnection in a using block, run one
 * procedure and close the connection. The two overloads that take a connection and a transaction
 * run on the caller's open connection instead, so several writes can commit or roll back together.
 * Failures are rethrown to the caller, not turned into a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Description of clsDALTempPayslipAdditions.
    /// </summary>
    public class clsDALTempPayslipAdditions
    {
        /// <summary>
        /// Looks up 1 row in database and returns it in the passed in rdrTempPayslipAdditions.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // Starts true, but the connection-string lookup below replaces it and an empty table
            // turns it false. So true means a connection string was reported and the table holds
            // at least one row.
            bool blnFlag = true;
            string strProcedureName = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                // GetConnectionString fills strConnectionString through its ref parameter, and its
                // return value becomes the provisional result. Execution continues even when it
                // returns false, and that false then reaches the return value unless an exception
                // occurs first.
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                // The using block disposes the connection even when the procedure throws, so the
                // explicit Close further down only runs on the success path.
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    strProcedureName = "spSelect1TempPayslipAdditions";
                    cmmd.CommandText = strProcedureName;
                    // The key is sent as a 32-bit int named @lngPK, which has to match the
                    // parameter name declared by the procedure.
                    cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    // DataTable.Load merges the reader's rows into whatever the table already
                    // holds. It closes the reader once all rows are read, before the connection is
                    // closed below.
                    rdtTempPayslipAdditions.Load(cmmd.ExecuteReader());
                    // The count covers every row in the table, not just those loaded by this call.
                    // For the flag to mean a row matched vintPK, pass an empty table.
                    if ((rdtTempPayslipAdditions.Rows.Count == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Looks up all rows in database and returns it in the passed in rdrTempPayslipAdditions.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // Same result rules as SelectRow: true needs a connection string and at least one row
            // in the table afterwards.
            bool blnFlag = true;
            string strProcedureName = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    // No parameter is added, so the procedure's own query decides which rows come
                    // back.
                    strProcedureName = "spSelectAllTempPayslipAdditions";
                    cmmd.CommandText = strProcedureName;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    // Rows are appended to the caller's table. A table with 0 rows before and 0
                    // from the query gives false, while 3 rows before and 0 from the query still
                    // gives true.
                    rdtTempPayslipAdditions.Load(cmmd.ExecuteReader());
                    if ((rdtTempPayslipAdditions.Rows.Count == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Deletes a single row from the database.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            // Receives the row count that ExecuteNonQuery reports for the delete.
            int intResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    strProcedureName = "spDelete1TempPayslipAdditions";
                    cmmd.CommandText = strProcedureName;
                    // The key travels as @lngPK, the same name that SelectRow uses for the lookup.
                    cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    // ExecuteNonQuery returns the number of rows the server reports as affected,
                    // or -1 when no count is reported.
                    intResult = cmmd.ExecuteNonQuery();
                    // Only a count of exactly 0 gives false. A count of 1, any higher count, and
                    // -1 are all treated as success.
                    if ((intResult == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Deletes all rows from the database.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnFlag = true;
            string strProcedureName = "";
            // Holds the affected-row count from the delete-all procedure.
            int intResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    // No key is passed, so this one call removes every row the procedure targets,
                    // and the caller cannot narrow it.
                    strProcedureName = "spDeleteAllTempPayslipAdditions";
                    cmmd.CommandText = strProcedureName;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    intResult = cmmd.ExecuteNonQuery();
                    // False here means the procedure reported no rows deleted. Deleting 5 rows
                    // returns true, and a count of 0 returns false without an exception.
                    if ((intResult == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Inserts a single row into the database.
        /// rintPKRowJustInserted is the PK of the just newly inserted row (if insert == true).
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref int rintPKRowJustInserted)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            // clsDALTempPayslipAdditionsParameter copies the row's values onto the command's
            // parameters when SetParameter is called below.
            clsDALTempPayslipAdditionsParameter objDALTempPayslipAdditionsParameter = new clsDALTempPayslipAdditionsParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    strProcedureName = "spInsertTempPayslipAdditions";
                    cmmd.CommandText = strProcedureName;

                    // Parameters must be set after CommandText and before execution. The command
                    // is passed by ref, and enmSQLOperation.Insert selects the insert form of the
                    // parameter setup.
                    objDALTempPayslipAdditionsParameter.SetParameter(ref cmmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Insert);
                    cmmd.Connection = cnn;
                    cnn.Open();
                    // ExecuteScalar returns the first column of the first row the procedure
                    // yields. The cast needs that value to be a boxed int, so a null or another
                    // numeric type throws, reaches the catch blocks, and leaves
                    // rintPKRowJustInserted unchanged.
                    rintPKRowJustInserted = ((int)(cmmd.ExecuteScalar()));
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            // Unlike the other writes, no row count is checked. The result reflects only the
            // connection-string lookup, because a failed insert surfaces as an exception.
            return blnFlag;
        }

        /// <summary>
        /// Inserts a single row into the database, using the passed in connection (for use in a MS-DTC transaction strip).
        /// rintPKRowJustInserted is the PK of the just newly inserted row (if insert == true).
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            clsDALTempPayslipAdditionsParameter objDALTempPayslipAdditionsParameter = new clsDALTempPayslipAdditionsParameter();

            try
            {
                // No connection is created, opened or closed here. The caller owns rcnn and rtrn,
                // must have opened the connection and begun the transaction on it, and decides
                // whether to commit or roll back.
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spInsertTempPayslipAdditions";
                cmmd.CommandText = strProcedureName;

                objDALTempPayslipAdditionsParameter.SetParameter(ref cmmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Insert);
                cmmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending local transaction to
                // carry that transaction, or ExecuteScalar throws.
                cmmd.Transaction = rtrn;
                // The key is read as in the other overload. If this throws, the transaction stays
                // open for the caller to roll back.
                rintPKRowJustInserted = ((int)(cmmd.ExecuteScalar()));
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            // There is no connection-string lookup in this overload, so true is returned whenever
            // ExecuteScalar succeeds and the cast holds.
            return blnFlag;
        }

        /// <summary>
        /// Updates an existing row in the database.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            int intResult = 0;
            clsDALTempPayslipAdditionsParameter objDALTempPayslipAdditionsParameter = new clsDALTempPayslipAdditionsParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    strProcedureName = "spUpdateTempPayslipAdditions";
                    cmmd.CommandText = strProcedureName;

                    // The same helper fills parameters from the row, this time with
                    // enmSQLOperation.Update.
                    objDALTempPayslipAdditionsParameter.SetParameter(ref cmmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Update);
                    cmmd.Connection = cnn;
                    cnn.Open();
                    // The affected-row count decides the result, with the same meaning of 0 and -1
                    // as in DeleteRow.
                    intResult = cmmd.ExecuteNonQuery();
                    // Zero affected rows gives false without an exception, so callers must check
                    // the result to learn that nothing was updated.
                    if ((intResult == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Updates an existing row in the database, using the passed in connection (for use in a MS-DTC transaction strip).
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            int intResult = 0;
            clsDALTempPayslipAdditionsParameter objDALTempPayslipAdditionsParameter = new clsDALTempPayslipAdditionsParameter();

            try
            {
                // Runs on the caller's open connection and transaction. Nothing here opens,
                // closes, commits or rolls back.
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spUpdateTempPayslipAdditions";
                cmmd.CommandText = strProcedureName;

                objDALTempPayslipAdditionsParameter.SetParameter(ref cmmd, vdrTempPayslipAdditions, clsEnum.enmSQLOperation.Update);
                cmmd.Connection = rcnn;
                // As in the transactional insert, the command must join rtrn before it executes.
                cmmd.Transaction = rtrn;

                intResult = cmmd.ExecuteNonQuery();
                // A count of 0 returns false but leaves the transaction open and uncommitted, so
                // the caller must choose to commit or roll back.
                if ((intResult == 0))
                {
                    blnFlag = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Looks up rows in database based on FK and returns it in the passed in rdrTempPayslipAdditions.
        /// </summary>
        public bool SelectByFKUser(int vintFK, ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // True requires a connection string and at least one row in the table once the lookup
            // is done.
            bool blnFlag = true;
            string strProcedureName = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    strProcedureName = "spSelectByFKForTempPayslipAdditionsByUser";
                    cmmd.CommandText = strProcedureName;
                    // The foreign key goes in as @lngFK. The three SelectByFK methods differ only
                    // in the procedure they name.
                    cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    // Matching rows are merged into the caller's table alongside any rows it
                    // already held.
                    rdtTempPayslipAdditions.Load(cmmd.ExecuteReader());
                    // As in SelectRow, the count includes earlier rows. Filling one table through
                    // several of these lookups in turn gives true once any call has added a row.
                    if ((rdtTempPayslipAdditions.Rows.Count == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Looks up rows in database based on FK and returns it in the passed in rdrTempPayslipAdditions.
        /// </summary>
        public bool SelectByFKPay(int vintFK, ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnFlag = true;
            string strProcedureName = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    // Same flow as SelectByFKUser with a different procedure. The int key is
                    // matched against whatever column that procedure filters on.
                    strProcedureName = "spSelectByFKForTempPayslipAdditionsByPay";
                    cmmd.CommandText = strProcedureName;
                    cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    rdtTempPayslipAdditions.Load(cmmd.ExecuteReader());
                    // With an empty table passed in, false means no row matched vintFK.
                    if ((rdtTempPayslipAdditions.Rows.Count == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Looks up rows in database based on FK and returns it in the passed in rdrTempPayslipAdditions.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnFlag = true;
            string strProcedureName = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    strProcedureName = "spSelectByFKForTempPayslipAdditionsByEmployee";
                    cmmd.CommandText = strProcedureName;
                    // Same parameter name and type as the other foreign-key lookups, so one int
                    // key value fits all three.
                    cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    rdtTempPayslipAdditions.Load(cmmd.ExecuteReader());
                    // False arises only when the table is still empty after loading.
                    if ((rdtTempPayslipAdditions.Rows.Count == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Deletes rows in database based on FK.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            int intResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    // Every row the procedure ties to the given key is removed in one call, so
                    // several rows can go at once.
                    strProcedureName = "spDeleteByFKForTempPayslipAdditionsByUser";
                    cmmd.CommandText = strProcedureName;
                    cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    intResult = cmmd.ExecuteNonQuery();
                    // A count of 0 is a normal outcome when no row carries that key. It is
                    // signalled only by the false return, not by an exception.
                    if ((intResult == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Deletes rows in database based on FK.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            int intResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    // Same flow as DeleteByFKUser. Only the procedure name changes.
                    strProcedureName = "spDeleteByFKForTempPayslipAdditionsByPay";
                    cmmd.CommandText = strProcedureName;
                    cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    intResult = cmmd.ExecuteNonQuery();
                    // For example, three matching rows give a count of 3 and return true, and no
                    // matching rows return false.
                    if ((intResult == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            return blnFlag;
        }

        /// <summary>
        /// Deletes rows in database based on FK.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnFlag = true;
            string strProcedureName = "";
            int intResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                string strConnectionString = "";
                blnFlag = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                    SqlCommand cmmd = new SqlCommand();

                    cmmd.CommandType = CommandType.StoredProcedure;
                    // Same flow as the other foreign-key deletes, with its own procedure.
                    strProcedureName = "spDeleteByFKForTempPayslipAdditionsByEmployee";
                    cmmd.CommandText = strProcedureName;
                    cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    cmmd.Connection = cnn;

                    cnn.Open();
                    intResult = cmmd.ExecuteNonQuery();
                    // As in the other deletes, only an exact 0 count makes the result false.
                    if ((intResult == 0))
                    {
                        blnFlag = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFlag = false;
                throw ex;
            }
            // True means the connection string was found and the procedure reported a nonzero
            // count. Errors never arrive here, because the catch blocks rethrow them.
            return blnFlag;
        }
    }
}
