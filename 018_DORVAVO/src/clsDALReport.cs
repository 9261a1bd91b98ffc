/*
 * Reads and writes report records through stored procedures, loading query results into a typed
 * report table and returning a bool for each operation. Most methods open their own connection
 * from clsConnection's connection string, run one procedure and close the connection. The
 * InsertRow and UpdateRow overloads that take a connection and transaction instead run inside a
 * unit of work the caller has opened and will commit or roll back.
 * clsDALReportParameter.SetParameter builds the insert and update parameters from a row and the
 * operation kind. Selects return false on zero loaded rows, deletes and updates on zero affected
 * rows, and any exception is rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALReport
    {
        /// <summary>
        /// Loads the report with primary key vintPK into rdtReport, and a key that matches nothing
        /// yields false rather than an exception.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                // A false from GetConnectionString stays in blnSuccess because nothing below sets
                // it back to true, so the method can return false even when the select finds its
                // row.
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);
                SqlConnection objConn = new SqlConnection(LocalConnection);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelect1Report";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objConn;
                objConn.Open();
                // DataTable.Load appends to any rows rdtReport already holds, so pass an empty
                // table if the row count check below is to mean the key was not found.
                rdtReport.Load(objCmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                // Errors reach the caller as exceptions, and blnSuccess decides the outcome only
                // on paths that complete without throwing.
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Loads every report row the procedure returns. An empty result returns false, the same
        /// value a failed connection string lookup produces.
        /// </summary>
        public bool SelectRows(ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectAllReport";
                objCmd.CommandText = strSQLStatement;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtReport.Load(objCmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Deletes one report by primary key. False means the procedure reported zero affected
        /// rows, for example when no report has that key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            int localrowaffected = 0;
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDelete1Report";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objConn;
                objConn.Open();
                localrowaffected = objCmd.ExecuteNonQuery();
                // Only an exact zero counts as failure, so if the procedure sets NOCOUNT ON,
                // ExecuteNonQuery returns -1 and the delete is reported as a success whether or
                // not a row was removed.
                if (localrowaffected == 0) // No rows were affected, then its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Deletes all reports. On an already empty table the procedure affects zero rows and the
        /// method returns false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            int localrowaffected = 0;
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteAllReport";
                objCmd.CommandText = strSQLStatement;
                objCmd.Connection = objConn;
                objConn.Open();
                localrowaffected = objCmd.ExecuteNonQuery();
                if (localrowaffected == 0) // No rows were affected, then its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Inserts a report on its own connection and hands back the new key through
        /// rintPKRowJustInserted, which keeps its incoming value if the call throws.
        /// </summary>
        public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";
            clsDALReportParameter objDALReportParameter = new clsDALReportParameter();

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spInsertReport";
                objCmd.CommandText = strSQLStatement;
                // SetParameter receives the command by ref and adds the row's values as
                // parameters. It is also passed the operation kind so it can tell an insert from
                // an update, and it must run before the command executes.
                objDALReportParameter.SetParameter(ref objCmd, vdrReport, clsEnum.enmSQLOperation.Insert);
                objCmd.Connection = objConn;
                // The ExecuteScalar result below is unboxed straight to int, so the procedure's
                // first column of the first row must be an int. A null result or another numeric
                // type such as decimal throws, and that exception propagates.
                objConn.Open();

                // ExecuteScalar returns the primary key of the newly inserted record
                rintPKRowJustInserted = (int)objCmd.ExecuteScalar();
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Transactional insert that uses the caller's connection and transaction and neither opens
        /// nor closes them, so rcnn must already be open and rtrn must belong to it. The ref
        /// parameters are only read, and committing or rolling back stays with the caller.
        /// </summary>
        public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            clsDALReportParameter objDALReportParameter = new clsDALReportParameter();

            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spInsertReport";
                objCmd.CommandText = strSQLStatement;
                objDALReportParameter.SetParameter(ref objCmd, vdrReport, clsEnum.enmSQLOperation.Insert);
                objCmd.Connection = rcnn;
                // SqlClient refuses to execute a command on a connection with a pending local
                // transaction unless the command's Transaction is set to that transaction, so this
                // assignment is required.
                objCmd.Transaction = rtrn;
                // ExecuteScalar returns the primary key of the newly inserted record
                rintPKRowJustInserted = (int)objCmd.ExecuteScalar();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Updates one report from vdrReport, with SetParameter building the Update parameter set.
        /// Returns false when the procedure reports no affected rows, such as when the key is not
        /// found.
        /// </summary>
        public bool UpdateRow(dstReport.tblReportRow vdrReport)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            int localrowaffected = 0;
            string LocalConnection = "";
            clsDALReportParameter objDALReportParameter = new clsDALReportParameter();

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spUpdateReport";
                objCmd.CommandText = strSQLStatement;

                objDALReportParameter.SetParameter(ref objCmd, vdrReport, clsEnum.enmSQLOperation.Update);

                objCmd.Connection = objConn;
                objConn.Open();

                localrowaffected = objCmd.ExecuteNonQuery();
                if (localrowaffected == 0) // No rows were affected, then its a failure
                {
                    blnSuccess = false;
                }

                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Same update run inside the caller's open connection and transaction. A false return
        /// leaves the transaction untouched, so the caller decides whether zero affected rows
        /// should roll back the rest of its work.
        /// </summary>
        public bool UpdateRow(dstReport.tblReportRow vdrReport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            int localrowaffected = 0;
            clsDALReportParameter objDALReportParameter = new clsDALReportParameter();

            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spUpdateReport";
                objCmd.CommandText = strSQLStatement;

                objDALReportParameter.SetParameter(ref objCmd, vdrReport, clsEnum.enmSQLOperation.Update);

                objCmd.Connection = rcnn;
                objCmd.Transaction = rtrn;

                localrowaffected = objCmd.ExecuteNonQuery();
                if (localrowaffected == 0) // No rows were affected, then its a failure
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Loads the reports linked to one report-message foreign key, and zero matches return
        /// false.
        /// </summary>
        public bool SelectByFKReportMessage(int vintFK, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectByFKForReportByReportMessage";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtReport.Load(objCmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Deletes every report linked to one report-message key. Zero affected rows return false,
        /// so deleting for a message that has no reports is reported as failure.
        /// </summary>
        public bool DeleteByFKReportMessage(int vintFK)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            int localrowaffected = 0;
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteByFKForReportByReportMessage";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objConn;
                objConn.Open();
                localrowaffected = objCmd.ExecuteNonQuery();
                if (localrowaffected == 0) // No rows were affected, then its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Looks up reports by name and loads whatever the procedure returns into the report table,
        /// with the same empty-table expectation as the other selects.
        /// </summary>
        public bool SelectPKFromReportName(ref dstReport.tblReportDataTable rdtReport, string vstrReportName)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                // The square brackets are T-SQL identifier quoting, so the procedure resolves to
                // the same name as it would without them.
                strSQLStatement = "[spxSelectReportPKFromReportName]";
                objCmd.CommandText = strSQLStatement;
                // An NVarChar parameter added without a size takes its size from the string value.
                // A null vstrReportName leaves the parameter value null, and SqlClient treats that
                // as a parameter that was not supplied rather than as SQL NULL.
                objCmd.Parameters.Add("@strReportName", SqlDbType.NVarChar).Value = vstrReportName;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtReport.Load(objCmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Finds a report by a ReportID enum value. The procedure matches the enum's int value, so
        /// ReportID numbering must agree with the report numbers stored in the table.
        /// </summary>
        public bool SelectReportWherelngReportNumberEquals(GalneRen.Reports.Enums.ReportID vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spxSelectReportWherelngReportNumberEquals";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = (int)vlngReportNumber;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtReport.Load(objCmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }

            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }

        /// <summary>
        /// Int overload of the same lookup for callers that hold a raw report number. Both
        /// overloads call the same procedure with the same Int parameter, so a ReportID value and
        /// its plain int give the same result.
        /// </summary>
        public bool SelectReportWherelngReportNumberEquals(int vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spxSelectReportWherelngReportNumberEquals";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = vlngReportNumber;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtReport.Load(objCmd.ExecuteReader());
                if (rdtReport.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }

            catch (SqlException thrownException)
            {
                blnSuccess = false;
				throw thrownException;
			}
			catch (Exception thrownException)
			{
				blnSuccess = false;
				throw thrownException;
			}
			return blnSuccess;
        }
    }
}
