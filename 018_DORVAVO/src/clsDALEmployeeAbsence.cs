/*
 * Reads, inserts, updates and deletes employee absence rows in SQL Server, running one stored
 * procedure per method. Most methods get a connection string from clsConnection, open their own
 * SqlConnection, run the procedure and close the connection. The InsertRow and UpdateRow overloads
 * that take a connection and transaction run on the caller's open connection instead, so several
 * writes can be committed or rolled back together. Select methods load results into a typed
 * tblEmployeeAbsence table passed by ref, and write methods build their parameters from a typed
 * row through clsDALEmployeeAbsenceParameter. A false result signals an empty result or zero
 * affected rows; errors are rethrown.
 */
#region Using directives

using System;
using System.Data;
using System.Data.SqlClient;

using GalneRen.Payroll;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

#endregion

namespace DORVAVO
{
    //============================================================
    // <T>Provides data access definitions.</T>
    //============================================================

    public class clsDALEmployeeAbsence
    {
        /// <summary>
        /// Fills rdtEmployeeAbsence with one employee's absences of one type within a date range,
        /// as spxSelectEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType defines that range. Both
        /// dates are sent as full DateTime values, so any time of day is passed along too.
        /// </summary>
        public bool SelectEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType(int vintFKEmployee,
            GalneRen.Payroll.Enums.AbsenceType lngenmAbsenceType,
            DateTime vdtmStartDate, DateTime vdtmEndDate,
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            // Starts true but is replaced by the connection-string lookup's result, so a false
            // lookup carries through to the return value unless an exception is thrown first.
            bool flgrc = true;
            // pp holds the stored procedure name and cc receives the connection string by ref.
            string pp = "";
            string cc = "";
            try
            {
                // A new clsConnection is created on every call and nothing is cached between
                // methods, so each call opens its own connection.
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                // With CommandType.StoredProcedure, CommandText is a procedure name and the
                // parameters are bound by name, so the names added below must match the
                // procedure's declared parameters.
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spxSelectEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                // The enum is sent as SqlDbType.Int; ADO.NET converts it to its underlying
                // integer, so the procedure receives the numeric absence type.
                cmd.Parameters.Add("@lngenmAbsenceType", SqlDbType.Int).Value = lngenmAbsenceType;
                cmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdtmStartDate;
                cmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = vdtmEndDate;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // merging on the primary key if the typed table defines one.
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                // The count includes rows that were in the table before the call. A non-empty
                // table passed in therefore yields true even when the procedure returned nothing,
                // so pass an empty table to test for matches.
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                // Closing returns the connection to the ADO.NET connection pool.
                cnn.Close();
            }
            catch (SqlException e)
            {
                // Exceptions are rethrown rather than turned into a false return. A false result
                // from this method therefore means only that no rows were found or that the
                // connection-string lookup returned false.
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        }//SelectByDateRangeandEmployeeAndAbsenceType

        /// <summary>
        /// Fills rdtEmployeeAbsence with the rows
        /// spxSelectEmployeeAbsenceERPensionByEmployeeAndDate returns for one employee at one date.
        /// It follows the same connection, load and empty-result rules as the date-range select
        /// above.
        /// </summary>
        public bool SelectEmployeeAbsenceERPensionByEmployeeAndDate(int vintFKEmployee,
            DateTime vdtmDate,
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spxSelectEmployeeAbsenceERPensionByEmployeeAndDate";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                // @dtmDate carries the full DateTime, including the time of day.
                cmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDate;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        }//SelectEmployeeAbsenceERPensionByEmployeeAndDate

        /// <summary>
        /// Looks up absences of one type for one employee, filtered on a start date. Unlike the
        /// date-range select there is no end-date parameter, so matching on the start date is left
        /// to the procedure.
        /// </summary>
        public bool SelectEmployeeAbsenceByAbsenceTypeAndStartDateAndEmployee(int vintFKEmployee,
            GalneRen.Payroll.Enums.AbsenceType lngenmAbsenceType,
            DateTime vdtmStartDate, 
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spxSelectEmployeeAbsenceByAbsenceTypeAndStartDateAndEmployee";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                cmd.Parameters.Add("@lngenmAbsenceType", SqlDbType.Int).Value = lngenmAbsenceType;
                cmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdtmStartDate;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        }//SelectEmployeeAbsenceByAbsenceTypeAndStartDateAndEmployee



        /// <summary>
        /// Loads the absence row whose primary key is vintPK through spSelect1EmployeeAbsence.
        /// False means no row has that key, provided the table was empty on entry.
        /// </summary>
        public bool SelectRow(int vintPK,
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spSelect1EmployeeAbsence";
                cmd.CommandText = pp;
                // @lngPK is also the key parameter name that spDelete1EmployeeAbsence uses in
                // DeleteRow.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] lerrors = rdtEmployeeAbsence.GetErrors();
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //SelectRow
		
        /// <summary>
        /// Loads every absence row with no filter, so the whole table ends up held in memory in the
        /// passed DataTable.
        /// </summary>
        public bool SelectRows(ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spSelectAllEmployeeAbsence";
                cmd.CommandText = pp;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] lerrors = rdtEmployeeAbsence.GetErrors();
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //SelectRows

        /// <summary>
        /// Deletes the row with key vintPK. ExecuteNonQuery returns the affected row count, so a
        /// key that matches nothing gives 0 and a false return while the call itself succeeds.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            int intcount = 0;
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);
                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spDelete1EmployeeAbsence";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                intcount = cmd.ExecuteNonQuery();
                if (intcount == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //DeleteRow

        /// <summary>
        /// Removes all absence rows through spDeleteAllEmployeeAbsence on its own connection,
        /// outside any caller transaction. An already empty table gives a count of 0 and thus
        /// false.
        /// </summary>
        public bool DeleteRows()
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            int intcount = 0;
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);
                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spDeleteAllEmployeeAbsence";
                cmd.CommandText = pp;
                cmd.Connection = cnn;
                cnn.Open();
                intcount = cmd.ExecuteNonQuery();
                if (intcount == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //DeleteRows

        /// <summary>
        /// Inserts one row and passes its new key back through rintPKRowJustInserted. This overload
        /// opens and closes its own connection, so the insert cannot join a caller's transaction.
        /// </summary>
        public bool InsertRow(
           dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
           ref int rintPKRowJustInserted)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            clsDALEmployeeAbsenceParameter pr = new clsDALEmployeeAbsenceParameter();
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);
                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spInsertEmployeeAbsence";
                cmd.CommandText = pp;
                // SetParameter receives the command by ref and adds the parameters for an Insert
                // from the row's values; it has to run before the command executes.
                pr.SetParameter(ref cmd, vdrEmployeeAbsence, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row. The procedure must
                // return the new key there as an int, otherwise the cast throws. The boolean
                // result depends only on the connection-string lookup, not on the insert.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //InsertRow v 1.2.0
        /// <summary>
        /// Transactional insert on the caller's connection and transaction. The caller must open
        /// the connection beforehand; this method neither opens, closes, commits nor rolls back, so
        /// the caller decides the outcome of the whole unit of work.
        /// </summary>
        public bool InsertRow(
           dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
           ref int rintPKRowJustInserted,
           ref SqlConnection rcnn,
           ref SqlTransaction rtrn)
        {
            // No connection-string lookup happens here, so true is returned whenever ExecuteScalar
            // completes without throwing.
            bool flgrc = true;
            string pp = "";
            clsDALEmployeeAbsenceParameter pr = new clsDALEmployeeAbsenceParameter();
            try
            {
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spInsertEmployeeAbsence";
                cmd.CommandText = pp;
                pr.SetParameter(ref cmd, vdrEmployeeAbsence, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires the command's Transaction to be set when its connection has a
                // pending transaction; without this line the execute call throws
                // InvalidOperationException.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //InsertRow v 1.2.0


        /// <summary>
        /// Updates one row through spUpdateEmployeeAbsence on a fresh connection and returns false
        /// when the procedure reports zero affected rows.
        /// </summary>
        public bool UpdateRow(
           dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            int intCount = 0;
            clsDALEmployeeAbsenceParameter pr = new clsDALEmployeeAbsenceParameter();
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);
                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spUpdateEmployeeAbsence";
                cmd.CommandText = pp;
                // Compared with the insert path, only the operation flag differs here; the helper
                // uses it to decide which row values become parameters.
                pr.SetParameter(ref cmd, vdrEmployeeAbsence, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //UpdateRow v 1.2.0

        /// <summary>
        /// Transactional update on the caller's connection and transaction. It returns false on
        /// zero affected rows without rolling back, which leaves that decision to the caller.
        /// </summary>
        public bool UpdateRow(
           dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
           ref SqlConnection rcnn,
           ref SqlTransaction rtrn)
        {
            bool flgrc = true;
            string pp = "";
            int intCount = 0;
            clsDALEmployeeAbsenceParameter pr = new clsDALEmployeeAbsenceParameter();
            try
            {
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spUpdateEmployeeAbsence";
                cmd.CommandText = pp;
                pr.SetParameter(ref cmd, vdrEmployeeAbsence, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0)
                {
                    flgrc = false;
                }
            }
            catch (SqlException)
            {
                flgrc = false;
                // A bare throw rethrows the exception with its original stack trace.
                throw;
            }
            catch (Exception)
            {
                flgrc = false;
                throw;
            }
            return flgrc;
        } //UpdateRow v 1.2.0

        public bool SelectByFKEmployee(int vintFK,
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";

            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spSelectByFKForEmployeeAbsenceByEmployee";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] lerrors = rdtEmployeeAbsence.GetErrors();
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //SelectByFKEmployee

        /// <summary>
        /// Loads absences by absence type. The type is passed as a plain int rather than the
        /// AbsenceType enum, so callers pass the enum's numeric value.
        /// </summary>
        public bool SelectByEnumAbsenceType(int venm,
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";

            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);

                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spSelectByEnumForEmployeeAbsenceByAbsenceType";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeAbsence.Load(cmd.ExecuteReader());
                if (rdtEmployeeAbsence.Rows.Count == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] lerrors = rdtEmployeeAbsence.GetErrors();
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //SelectByEnumAbsenceType

        /// <summary>
        /// Deletes every absence of one employee through spDeleteByFKForEmployeeAbsenceByEmployee
        /// on its own connection. The returned count is the number of rows removed, so an employee
        /// with none gives 0 and false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool flgrc = true;
            string pp = "";
            string cc = "";
            int intcount = 0;
            try
            {
                clsConnection conn = new clsConnection();
                flgrc = conn.GetConnectionString(ref cc);
                SqlConnection cnn = new SqlConnection(cc);
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                pp = "spDeleteByFKForEmployeeAbsenceByEmployee";
                cmd.CommandText = pp;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intcount = cmd.ExecuteNonQuery();
                if (intcount == 0)
                {
                    flgrc = false;
                }
                cnn.Close();
            }
            catch (SqlException e)
            {
                flgrc = false;
                throw e;
            }
            catch (Exception e)
            {
                flgrc = false;
                throw e;
            }
            return flgrc;
        } //DeleteByFKEmployee

    }//clsDALEmployeeAbsence
}//Namespace
