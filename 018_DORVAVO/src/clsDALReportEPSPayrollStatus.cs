/*
 * Provides select, delete, insert and update access to the EPS payroll status report table, all
 * through stored procedures and the typed tblReportEPSPayrollStatus table and row. Most methods
 * fetch a connection string from clsConnection, open their own SqlConnection, run a single
 * procedure and close it again. The insert and update overloads that take a connection and
 * transaction instead run on the caller's open connection inside the caller's transaction. Insert
 * and update leave the building of their parameters to clsDALReportEPSPayrollStatusParameter. In
 * every method, a false result means the connection string lookup reported false or no rows were
 * found or affected. Errors never produce false; they are rethrown.
 */
using DORVAVO;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{

    public class clsDALReportEPSPayrollStatus
    {

        public bool SelectRow(int vintPK, ref Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                // blnSuccess starts from the result of GetConnectionString and is only ever
                // lowered after that. A false from the lookup therefore reaches the return value
                // even when the query succeeds.
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spSelect1ReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objComm.Connection = objConn;
                objConn.Open();
                // Load adds the rows to any rows the table already holds, so the empty check below
                // succeeds only when the table had no rows before the call and the procedure
                // returned none.
                rdtReportEPSPayrollStatus.Load(objComm.ExecuteReader());
                if (rdtReportEPSPayrollStatus.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Loads every row returned by spSelectAllReportEPSPayrollStatus, with no parameters. It
        /// returns false when the table is still empty afterwards.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spSelectAllReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objComm.Connection = objConn;
                objConn.Open();
                rdtReportEPSPayrollStatus.Load(objComm.ExecuteReader());
                if (rdtReportEPSPayrollStatus.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the row with key vintPK through spDelete1ReportEPSPayrollStatus and reports
        /// false when the procedure affected no rows, for example when the key does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            String strProcName = "";
            int intRecsAffected = 0;
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spDelete1ReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objComm.Connection = objConn;
                objConn.Open();
                intRecsAffected = objComm.ExecuteNonQuery();
                // Only an exact count of 0 counts as failure. If the procedure turns off row
                // counting, ExecuteNonQuery returns -1, and that is treated as success whether or
                // not a row was removed.
                if (intRecsAffected == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spDeleteAllReportEPSPayrollStatus with no parameters. It returns false when zero
        /// rows were affected, which includes the case where the table was already empty.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            String strProcName = "";
            int intRecsAffected = 0;
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spDeleteAllReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objComm.Connection = objConn;
                objConn.Open();
                intRecsAffected = objComm.ExecuteNonQuery();
                if (intRecsAffected == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one row on a new connection and hands back the new key through
        /// rintPKRowJustInserted. The return value depends only on the connection string lookup,
        /// because no row count is checked.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            String strProcName = "";
            clsDALReportEPSPayrollStatusParameter objDALReportEPSPayrollStatusParameter = new clsDALReportEPSPayrollStatusParameter();
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                // The parameter helper adds the row's values to objComm for an insert. It must run
                // after CommandText is set and before execution, because the command is executed
                // exactly as it is left.
                objDALReportEPSPayrollStatusParameter.SetParameter(ref objComm, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = objConn;
                objConn.Open();
                // ExecuteScalar returns the first column of the first result row. The cast needs
                // that value to be a boxed int: a null result or another numeric type such as
                // decimal makes the cast throw, and the exception is rethrown with
                // rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)objComm.ExecuteScalar();
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts the row using the caller's open connection and transaction, so the insert
        /// commits or rolls back together with the caller's other work. This overload never opens,
        /// closes, commits or rolls back; all of that stays with the caller, and rcnn and rtrn are
        /// not reassigned. It returns true unless an exception is raised.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            String strProcName = "";
            clsDALReportEPSPayrollStatusParameter objDALReportEPSPayrollStatusParameter = new clsDALReportEPSPayrollStatusParameter();
            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objDALReportEPSPayrollStatusParameter.SetParameter(ref objComm, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = rcnn;
                // The transaction must be set on the command, because SqlClient refuses to execute
                // a command on a connection that has a pending local transaction unless the
                // command carries that transaction.
                objComm.Transaction = rtrn;
                rintPKRowJustInserted = (int)objComm.ExecuteScalar();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates the row identified by the key that the parameter helper takes from the row, on a
        /// new connection. It returns false when spUpdateReportEPSPayrollStatus affects no rows,
        /// such as when no row has that key.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus)
        {
            bool blnSuccess = true;
            String strProcName = "";
            int intRecsAffected = 0;
            clsDALReportEPSPayrollStatusParameter objDALReportEPSPayrollStatusParameter = new clsDALReportEPSPayrollStatusParameter();
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objDALReportEPSPayrollStatusParameter.SetParameter(ref objComm, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Update);
                objComm.Connection = objConn;
                objConn.Open();
                intRecsAffected = objComm.ExecuteNonQuery();
                if (intRecsAffected == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// The transactional counterpart of UpdateRow: it runs on rcnn inside rtrn and leaves
        /// opening, closing, commit and rollback to the caller. The result is false only when zero
        /// rows are affected, because no connection string is looked up here.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            String strProcName = "";
            int intRecsAffected = 0;
            clsDALReportEPSPayrollStatusParameter objDALReportEPSPayrollStatusParameter = new clsDALReportEPSPayrollStatusParameter();
            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateReportEPSPayrollStatus";
                objComm.CommandText = strProcName;
                objDALReportEPSPayrollStatusParameter.SetParameter(ref objComm, vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation.Update);
                objComm.Connection = rcnn;
                objComm.Transaction = rtrn;
                intRecsAffected = objComm.ExecuteNonQuery();
                if (intRecsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        public bool SelectByFKCompany(int vintFK, ref Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spSelectByFKForReportEPSPayrollStatusByCompany";
                objComm.CommandText = strProcName;
                objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objComm.Connection = objConn;
                objConn.Open();
                rdtReportEPSPayrollStatus.Load(objComm.ExecuteReader());
                if (rdtReportEPSPayrollStatus.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }
        public bool SelectByFKUser(int vintFK, ref Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spSelectByFKForReportEPSPayrollStatusByUser";
                objComm.CommandText = strProcName;
                objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objComm.Connection = objConn;
                objConn.Open();
                rdtReportEPSPayrollStatus.Load(objComm.ExecuteReader());
                if (rdtReportEPSPayrollStatus.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes every row that spDeleteByFKForReportEPSPayrollStatusByCompany matches for
        /// vintFK. A zero count, such as when no rows carry that key, gives false, while deleting
        /// any number of rows from one upward gives true.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            String strProcName = "";
            int intRecsAffected = 0;
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spDeleteByFKForReportEPSPayrollStatusByCompany";
                objComm.CommandText = strProcName;
                objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objComm.Connection = objConn;
                objConn.Open();
                intRecsAffected = objComm.ExecuteNonQuery();
                if (intRecsAffected == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same as DeleteByFKCompany, but through spDeleteByFKForReportEPSPayrollStatusByUser.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnSuccess = true;
            String strProcName = "";
            int intRecsAffected = 0;
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                SqlConnection objConn = new SqlConnection(strDatabaseConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;

                strProcName = "spDeleteByFKForReportEPSPayrollStatusByUser";
                objComm.CommandText = strProcName;
                objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objComm.Connection = objConn;
                objConn.Open();
                intRecsAffected = objComm.ExecuteNonQuery();
                if (intRecsAffected == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            catch (Exception _Err)
            {
                blnSuccess = false;
                throw _Err;
            }
            return blnSuccess;
        }

    }
}
