/*
 * Runs the stored procedures that select, insert, update and delete rows of the employee SMP
 * table, either by primary key or by employee foreign key. Most methods fetch a connection string
 * from clsConnection, open their own connection in a using block, run one command and report a
 * bool. The overloads taking a connection and transaction run inside the caller's open transaction
 * and neither open nor close it. Inserts and updates pass the typed row to
 * clsDALEmployeeSMPParameter.SetParameter to fill the parameters. Exceptions are rethrown, so
 * false means no row was found or affected, or the connection string lookup returned false.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// This class satisfies all database functionality for the table tblEmployeeSMP
    /// </summary>
    public class clsDALEmployeeSMP
    {
        /// <summary>
        /// This method SELECTS 1 record from the tblEmployeeSMP table
        /// </summary>
        /// <param name="vintPK">Integer - IN</param>
        /// <param name="rdtEmployeeSMP">tblEmployeeSMPDataTable - OUT</param>
        /// <returns>Boolean</returns>
        public bool SelectRow(int vintPK, ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            // Starts true; the connection string lookup may set it false, and later steps only
            // lower it, so true needs both a successful lookup and a non-empty result.
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                // The lookup's result is kept but does not stop the method; the connection is
                // still built and opened with whatever string came back.
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                // With StoredProcedure, CommandText is the procedure name and parameters bind by
                // name, so each parameter name must match the procedure's declaration.
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spSelect1EmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                // Load consumes the reader and merges rows into the caller's table, which is not
                // cleared first. For example, a table holding 2 rows before a lookup that finds
                // nothing still has Rows.Count 2, and the method returns true.
                rdtEmployeeSMP.Load(cmd.ExecuteReader());
                // A key that matches nothing is not an error: it gives false with no exception.
                if (rdtEmployeeSMP.Rows.Count == 0)
                {
                    blnSuccessfulInd = false;
                }

                // Close runs on success; if the command throws, the using block disposes the
                // connection and returns it to the pool.
                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method SELECTS all rows in the tblEmployeeSMP table
        /// </summary>
        /// <param name="rdtEmployeeSMP">tblEmployeeSMPDataTable - OUT</param>
        /// <returns>Boolean</returns>
        public bool SelectRows(ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spSelectAllEmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                // Same rule as SelectRow: every row is merged into the caller's table, and an
                // empty table afterwards gives false.
                rdtEmployeeSMP.Load(cmd.ExecuteReader());

                if (rdtEmployeeSMP.Rows.Count == 0)
                {
                    blnSuccessfulInd = false;
                }

                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method DELETES 1 row in the tblEmployeeSMP table
        /// </summary>
        /// <param name="vintPK">Integer - IN</param>
        /// <returns>Boolean</returns>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spDelete1EmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                // ExecuteNonQuery returns the affected row count, so a key with no matching row
                // gives 0 and a false result. If the procedure turns row counting off it returns
                // -1, which counts as success.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccessfulInd = false;
                }

                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method DELETES all rows in the tblEmployeeSMP table
        /// </summary>
        /// <returns>Boolean</returns>
        public bool DeleteRows()
        {
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spDeleteAllEmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                // Deleting from an already empty table affects 0 rows and returns false even
                // though nothing failed.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccessfulInd = false;
                }
                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method INSERTS 1 record into the tblEmployeeSMP table
        /// </summary>
        /// <param name="vdrEmployeeSMP">tblEmployeeSMPRow - IN</param>
        /// <param name="rintPKRowJustInserted">Integer - OUT</param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted)
        {
            // Nothing after the connection string lookup lowers this flag, so a completed insert
            // returns exactly what that lookup returned.
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";
            clsDALEmployeeSMPParameter clsSetParams = new clsDALEmployeeSMPParameter();

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spInsertEmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                // The row's values become parameters before the command is attached to a
                // connection, so no database work has happened if this step throws.
                clsSetParams.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();

                // ExecuteScalar returns the first column of the first result row. The direct cast
                // requires that value to be an int, and a null or another numeric type throws. The
                // ref argument is then left unchanged and the exception is rethrown.
                rintPKRowJustInserted = ((int)cmd.ExecuteScalar());
                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }

        /// <summary>
        /// This method INSERTS 1 record into the tblEmployeeSMP table
        /// </summary>
        /// <remarks>
        /// Accepts current SQL Connection object and Transaction 
        /// </remarks>
        /// <param name="vdrEmployeeSMP">tblEmployeeSMPRow - IN</param>
        /// <param name="rintPKRowJustInserted">Integer - OUT</param>
        /// <param name="rcnn">Current database connection object - IN</param>
        /// <param name="rtrn">Current database transaction object - IN</param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Works on the caller's connection and transaction. The connection must already be
            // open with rtrn pending on it, and commit, rollback and closing stay with the caller.
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            clsDALEmployeeSMPParameter clsSetParams = new clsDALEmployeeSMPParameter();

            try
            {
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spInsertEmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                clsSetParams.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient rejects a command on a connection with a pending local transaction
                // unless the command carries that transaction, so this assignment is required.
                cmd.Transaction = rtrn;

                // The flag is never lowered on a normal path here, so a completed insert always
                // returns true.
                rintPKRowJustInserted = ((int)cmd.ExecuteScalar());
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method UPDATES 1 record in the tblEmployeeSMP table
        /// </summary>
        /// <param name="vdrEmployeeSMP">tblEmployeeSMPRow - IN</param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP)
        {
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";
            int intRowsAffected = 0;
            clsDALEmployeeSMPParameter clsSetParams = new clsDALEmployeeSMPParameter();

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spUpdateEmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                // Both update overloads call spUpdateEmployeeSMP with an Update parameter set, so
                // the two must stay in step with the procedure's signature.
                clsSetParams.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Update);

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                // A key matching no row affects 0 rows and returns false; a row deleted by someone
                // else before this call shows up the same way.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccessfulInd = false;
                }

                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method UPDATES 1 record in the tblEmployeeSMP table
        /// </summary>
        /// <param name="vdrEmployeeSMP">tblEmployeeSMPRow - IN</param>
        /// <param name="rcnn">Current SQL connection object - IN</param>
        /// <param name="rtrn">Current database transaction object - IN</param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of UpdateRow: the command runs on the caller's open connection
            // and transaction, so the change becomes permanent only when the caller commits.
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            int intRowsAffected = 0;
            clsDALEmployeeSMPParameter clsSetParams = new clsDALEmployeeSMPParameter();

            try
            {
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spUpdateEmployeeSMP";
                cmd.CommandText = strSQLToExecute;

                clsSetParams.SetParameter(ref cmd, vdrEmployeeSMP, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();

                // A false result does not roll anything back; the caller decides whether to
                // abandon the transaction.
                if (intRowsAffected == 0)
                {
                    blnSuccessfulInd = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method SELECTS records in the tblEmployeeSMP table based on the table's foreign key
        /// </summary>
        /// <param name="vintFK">Integer - IN</param>
        /// <param name="rdtEmployeeSMP">tblEmployeeSMPDataTable - OUT</param>
        /// <returns>Boolean</returns>
        public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spSelectByFKForEmployeeSMPByEmployee";
                cmd.CommandText = strSQLToExecute;

                // @lngFK holds the employee key. Every SMP row referencing that employee is merged
                // into the caller's table, and none found gives false.
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                rdtEmployeeSMP.Load(cmd.ExecuteReader());
                if (rdtEmployeeSMP.Rows.Count == 0)
                {
                    blnSuccessfulInd = false;
                }

                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
        /// <summary>
        /// This method DELETES records in the tblEmployeeSMP table based on the table's foreign key
        /// </summary>
        /// <param name="vintFK">Integer - IN</param>
        /// <returns>Boolean</returns>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccessfulInd = true;
            string strSQLToExecute = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                //Get connection string from config file
                clsConnection cnn = new clsConnection();
                blnSuccessfulInd = cnn.GetConnectionString(ref strConnection);

                System.Data.SqlClient.SqlConnection sqlConnection1 = new SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQLToExecute = "spDeleteByFKForEmployeeSMPByEmployee";
                cmd.CommandText = strSQLToExecute;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmd.Connection = sqlConnection1;
                using (sqlConnection1)
                {
                sqlConnection1.Open();
                // An employee with no SMP rows affects 0 rows and returns false. Several matching
                // rows are all removed in one call and return true.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccessfulInd = false;
                }

                sqlConnection1.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccessfulInd = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessfulInd = false;
                throw exc;
            }
            return blnSuccessfulInd;
        }
    }
}
