/*
 * Data access for auto-enrolment history records, done entirely through named SQL Server stored
 * procedures. Most public methods build a connection string with clsConnection, open a fresh
 * connection, run one procedure with integer parameters or with parameters copied from a typed
 * row, and release the connection in a finally block. The two overloads that take a connection and
 * a transaction run on the caller's open connection and leave its lifetime to the caller. Reads
 * fill a caller-supplied typed DataTable and report false when it ends up empty. Writes report
 * false when the procedure reports zero affected rows, and exceptions are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using GalneRen;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Pensions.Enums;
using GalneRen.Payroll.Enums;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so calls on one instance are independent and need no set order; every
    /// helper object is created inside the method that uses it.
    /// </summary>
    public class clsDALAutoEnrolHistory
    {
        /// <summary>
        /// Loads the history rows that the procedure returns for a company key and an activity type
        /// into the caller's table. The result is true when the table holds any rows afterwards.
        /// The table is not cleared first, so rows already in it count: a table passed in with 3
        /// rows and a procedure returning none still gives true.
        /// </summary>
        public bool SelectAutoEnrolHistoryByFKCompanyAndType(int vintFKCompany, Activities vintAutoEnrolType, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            SqlConnection conn = null;
            // Starts true, but the connection lookup below overwrites it, and later code only ever
            // lowers it to false.
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";

            try
            {
                clsConnection cn = new clsConnection();
                // The lookup's result becomes the starting success value. Execution carries on to
                // open the connection whatever it returned, and a false here stays false through
                // to the return.
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                // The name must match a procedure in the database exactly, and the parameter names
                // added below must match that procedure's declared parameters.
                strStoredProcName = "spxSelectAutoEnrolHistoryByFKCompanyAndType";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                // The Activities value is assigned as the enum itself, while the status methods
                // further down cast their enums to int first.
                cmdSelect.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = vintAutoEnrolType;

                cmdSelect.Connection = conn;
                // Connection must be assigned before Open. Each call opens its own connection, and
                // ADO.NET pooling reuses physical connections that have the same connection
                // string.
                conn.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // matching on the primary key if the typed table defines one rather than adding a
                // duplicate row.
                rdtAutoEnrolHistory.Load(cmdSelect.ExecuteReader());
                // No matching rows is reported as false instead of an exception, so callers must
                // check the return value to tell an empty result from a hit.
                if (rdtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                // This Close only runs when every step before it succeeded. On the error path the
                // Dispose in finally is what releases the connection.
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                // Because the next line rethrows, the caller gets the exception and never sees
                // this false as a return value.
                blnSuccess = false;
                // The SqlException goes on to the caller with the same type, so callers can still
                // catch database errors separately.
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                // conn is still null when the failure happens before the SqlConnection is built,
                // for example inside the connection-string lookup.
                if (conn != null)
                {
                    // Dispose closes the connection if it is still open, which returns it to the
                    // pool.
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //SelectAutoEnrolHistoryByFKCompanyAndType

        /// <summary>
        /// Sets the submission status on the history rows the procedure ties to a company. It
        /// returns false when the procedure reports that no row was affected.
        /// </summary>
        public bool UpdateAEHistorySubmissionStatusByCompany(int lngFKCompany, SubmissionStatus venmSubmissionStatus)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spxUpdateAEHistorySubmissionStatusByCompany";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = lngFKCompany;
                // The enum's numeric value is stored, so renumbering or reordering
                // SubmissionStatus members changes what existing database values mean.
                cmdSelect.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = (int)venmSubmissionStatus;

                cmdSelect.Connection = conn;
                conn.Open();
                // ExecuteNonQuery returns the number of affected rows, or -1 when the procedure
                // runs with NOCOUNT on. A -1 is not 0, so it counts as success.
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                // For example, 4 updated rows give 4 and true, and a company with no history rows
                // gives 0 and false.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //UpdateAEHistorySubmissionStatusByCompany

        /// <summary>
        /// Same pattern as the submission-status update, but sets the letter status on a company's
        /// history rows through its own procedure.
        /// </summary>
        public bool UpdateAEHistoryLetterStatusByCompany(int lngFKCompany, LetterStatus venmLetterStatus)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spxUpdateAEHistoryLetterStatusByCompany";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = lngFKCompany;
                // LetterStatus is cast to int, so the stored number follows the enum's declared
                // values.
                cmdSelect.Parameters.Add("@lngenmLetterStatus", SqlDbType.Int).Value = (int)venmLetterStatus;

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //UpdateAEHistoryLetterStatusByCompany

        /// <summary>
        /// Deletes the history rows that the procedure matches for a key and an activity type.
        /// Deleting nothing is not an error and is reported as false.
        /// </summary>
        public Boolean DeleteByFKEmployeeAndEnrolmentType(Int32 vintFK, Activities vlngAutoEnrolType)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spxDeleteByFKForAutoEnrolHistoryByEmployeeAndEnrolmentType";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdSelect.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = vlngAutoEnrolType;

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //DeleteByFKEmployeeAndEnrolmentType

        /// <summary>
        /// Runs the duplicate-removal procedure for one employee key and type. The type comes in as
        /// a plain Int32, so callers pass the numeric value and not an Activities member. Which
        /// rows count as duplicates is decided entirely by the procedure.
        /// </summary>
        public Boolean DeleteAutoEnrolHistoryDuplicatesByFKEmployee(Int32 vintFKEmployee, Int32 vlngAutoEnrolType)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spxDeleteAutoEnrolHistoryDuplicateByFKEmployee";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                cmdSelect.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = vlngAutoEnrolType;

                cmdSelect.Connection = conn;
                conn.Open();
                // An employee with no duplicates gives 0 affected rows and therefore false, so a
                // false here is a normal outcome and not a failure.
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //DeleteAutoEnrolHistoryDuplicatesByFKEmployee



        /// <summary>
        /// Loads the single record for a primary key into the caller's table. It returns false when
        /// the key matches nothing and the table was empty before the call.
        /// </summary>
        public Boolean SelectRow(Int32 vintPK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelect1AutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmdSelect.Connection = conn;
                conn.Open();
                rdtAutoEnrolHistory.Load(cmdSelect.ExecuteReader());
                if (rdtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //SelectRow



        /// <summary>
        /// Loads every row that the procedure returns, with no filter sent from here. The whole
        /// result is held in memory in the caller's table.
        /// </summary>
        public Boolean SelectRows(ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelectAllAutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;

                cmdSelect.Connection = conn;
                conn.Open();
                rdtAutoEnrolHistory.Load(cmdSelect.ExecuteReader());
                if (rdtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //SelectRows



        /// <summary>
        /// Deletes one record by primary key. A key that does not exist gives 0 affected rows and a
        /// false result.
        /// </summary>
        public Boolean DeleteRow(Int32 vintPK)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDelete1AutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //DeleteRow



        /// <summary>
        /// Runs the delete-all procedure with no parameters. When the table was already empty the
        /// affected count is 0 and the result is false.
        /// </summary>
        public Boolean DeleteRows()
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDeleteAllAutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //DeleteRows



        /// <summary>
        /// Inserts one row on a connection of its own and hands back the new record's key through
        /// the ref argument. The parameter helper copies values from the row for the Insert
        /// operation, and the first column of the procedure's first result row is taken as the key.
        /// </summary>
        public Boolean InsertRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            // A new parameter helper is made for each call, and its SetParameter call must run
            // before the command is executed.
            clsDALAutoEnrolHistoryParameter clsSetParam = new clsDALAutoEnrolHistoryParameter();

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spInsertAutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input & output params
                clsSetParam.SetParameter(ref cmdSelect, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Insert);

                cmdSelect.Connection = conn;
                conn.Open();
                // ** execute it and output
                Int32 lint;
                // The unboxing cast only succeeds when the procedure returns a boxed Int32. A
                // missing result row gives null and throws NullReferenceException, while DBNull or
                // another numeric type throws InvalidCastException, and both are rethrown by the
                // general catch.
                lint = (int)cmdSelect.ExecuteScalar();
                // The caller's key variable is only written after a successful read, so on an
                // exception it keeps whatever value it had before.
                rintPKRowJustInserted = lint;
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            // No step after the connection lookup sets false, so without an exception this returns
            // the lookup's result.
            return blnSuccess;
        } //InsertRow



        /// <summary>
        /// Inserts inside a transaction the caller owns. The connection must already be open, the
        /// transaction must belong to it, and commit, rollback and disposal stay with the caller.
        /// The ref arguments are read but never reassigned.
        /// </summary>
        public Boolean InsertRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            clsDALAutoEnrolHistoryParameter clsSetParam = new clsDALAutoEnrolHistoryParameter();

            try
            {
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spInsertAutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input & output params
                clsSetParam.SetParameter(ref cmdSelect, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Insert);

                cmdSelect.Connection = rcnn;
                // When the connection has a pending local transaction, SqlCommand requires this
                // property to be set to it, or execution throws InvalidOperationException.
                cmdSelect.Transaction = rtrn;
                // ** execute it and output
                Int32 lint;
                // The same Int32 unboxing rule as the standalone insert applies. The connection is
                // not closed here, so the caller can run further commands in the same transaction.
                lint = (int)cmdSelect.ExecuteScalar();
                rintPKRowJustInserted = lint;
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            // Returns true unless an exception was thrown, since nothing in this overload sets
            // false.
            return blnSuccess;
        } //InsertRow



        /// <summary>
        /// Updates one record from a typed row on its own connection. The result is false when the
        /// procedure reports that no row matched, for example when the key in the row no longer
        /// exists.
        /// </summary>
        public Boolean UpdateRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;
            clsDALAutoEnrolHistoryParameter clsSetParam = new clsDALAutoEnrolHistoryParameter();

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spUpdateAutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input & output params
                clsSetParam.SetParameter(ref cmdSelect, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Update);

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //UpdateRow



        /// <summary>
        /// Updates inside the caller's transaction on the caller's open connection. A false result
        /// for zero affected rows does not roll anything back, and the caller decides whether to
        /// commit.
        /// </summary>
        public Boolean UpdateRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            Int32 intRowsAffected = 0;
            clsDALAutoEnrolHistoryParameter clsSetParam = new clsDALAutoEnrolHistoryParameter();

            try
            {
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spUpdateAutoEnrolHistory";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input & output params
                clsSetParam.SetParameter(ref cmdSelect, vdrAutoEnrolHistory, clsEnum.enmSQLOperation.Update);

                cmdSelect.Connection = rcnn;
                cmdSelect.Transaction = rtrn;
                // ExecuteNonQuery runs within the caller's transaction, so the change only becomes
                // permanent when the caller commits.
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            return blnSuccess;
        } //UpdateRow



        /// <summary>
        /// Loads the history rows that the employee procedure returns for the given key into the
        /// caller's table. As with the other reads, rows already in the table count towards the
        /// true result.
        /// </summary>
        public Boolean SelectByFKEmployee(Int32 vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            SqlConnection conn = null;

            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelectByFKForAutoEnrolHistoryByEmployee";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSelect.Connection = conn;
                conn.Open();
                rdtAutoEnrolHistory.Load(cmdSelect.ExecuteReader());
                if (rdtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //SelectByFKEmployee



        public Boolean SelectByFKpay(Int32 vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            SqlConnection conn = null;

            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelectByFKForAutoEnrolHistoryBypay";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSelect.Connection = conn;
                conn.Open();
                rdtAutoEnrolHistory.Load(cmdSelect.ExecuteReader());
                if (rdtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //SelectByFKpay



        /// <summary>
        /// Deletes every row that the employee procedure ties to the key, with no type filter,
        /// unlike DeleteByFKEmployeeAndEnrolmentType. A key with no rows gives false.
        /// </summary>
        public Boolean DeleteByFKEmployee(Int32 vintFK)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDeleteByFKForAutoEnrolHistoryByEmployee";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //DeleteByFKEmployee



        /// <summary>
        /// Deletes the rows that the spDeleteByFKForAutoEnrolHistoryBypay procedure matches for the
        /// key, and returns false when the procedure reports that none were removed.
        /// </summary>
        public Boolean DeleteByFKpay(Int32 vintFK)
        {
            SqlConnection conn = null;
            Boolean blnSuccess = true;
            string strStoredProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cn = new clsConnection();
                blnSuccess = cn.GetConnectionString(ref strConnection);
                conn = new SqlConnection(strConnection);
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDeleteByFKForAutoEnrolHistoryBypay";
                cmdSelect.CommandText = strStoredProcName;
                // ** SET up input params
                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSelect.Connection = conn;
                conn.Open();
                intRowsAffected = cmdSelect.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlExcep)
            {
                blnSuccess = false;
                throw sqlExcep;
            }
            catch (Exception generalExcep)
            {
                blnSuccess = false;
                throw generalExcep;
            }
            finally
            {
                if (conn != null)
                {
                    conn.Dispose();
                }
            }
            return blnSuccess;
        } //DeleteByFKpay

    } //clsDALAutoEnrolHistory
}
