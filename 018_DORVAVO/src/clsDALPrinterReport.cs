/*
 * Runs select, delete, insert and update operations on printer-report rows through named stored
 * procedures. These cover single rows by key, all rows, and rows by either of two foreign keys.
 * Most methods get a connection string from clsConnection, open a private SqlConnection, run one
 * command and close it. The overloads that take a connection and a transaction run inside the
 * caller's open transaction instead, and leave opening, committing and closing to the caller.
 * Selects fill the caller's typed table and report false when it is empty; deletes and updates
 * report false when no row was affected; inserts return the new key through a ref argument. Every
 * exception is rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALPrinterReport
    {

        /// <summary>
        /// Loads the row whose key is vintPK into rdtPrinterReport. The returned flag starts as the
        /// connection-string lookup's result and turns false if the table is empty after loading.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            bool blnSuccess = true;
            string connectionString = "";
            try
            {
                clsConnection connection = new clsConnection();
                // The lookup's flag seeds the result. The SqlConnection is built from the returned
                // string whatever the flag says.
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection selectConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spSelect1PrinterReport";
                command.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                command.Connection = selectConnection;
                selectConnection.Open();
                // Load appends to, or merges with, rows already in the table. A table that arrived
                // non-empty therefore passes the empty check below regardless of what the
                // procedure returned.
                rdtPrinterReport.Load(command.ExecuteReader());
                if (rdtPrinterReport.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                selectConnection.Close();
                // The return sits inside the try, so a successful call exits here. Because each
                // catch rethrows, every path either returns or throws.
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
        /// Loads every row the unfiltered procedure returns. False means the table still has no
        /// rows.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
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
                command.CommandText = "spSelectAllPrinterReport";
                command.Connection = selectConnection;
                selectConnection.Open();
                rdtPrinterReport.Load(command.ExecuteReader());
                if (rdtPrinterReport.Rows.Count == 0)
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
        /// Deletes the row with key vintPK. Only an exact count of zero turns the flag false. A
        /// count of 1, or the -1 that SqlClient reports when row counting is switched off, leaves
        /// the flag as the connection-string lookup set it.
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
                command.CommandText = "spDelete1PrinterReport";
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
        /// Runs the delete-all procedure with no parameters. Zero affected rows yields false even
        /// though no exception occurred, so false here reflects the count rather than an error.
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
                command.CommandText = "spDeleteAllPrinterReport";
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
        /// Inserts one row on its own connection and hands the new key back through
        /// rintPKRowJustInserted. The returned flag is the connection-string lookup's result,
        /// because no row count is checked.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string connectionString = "";
            DORVAVO.clsDALPrinterReportParameter clsDALPrinterReportParameter = new DORVAVO.clsDALPrinterReportParameter();
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection insertConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spInsertPrinterReport";
                // Parameters come only from this SetParameter call, made with Insert before the
                // connection is attached. Whatever the procedure needs must be added there.
                clsDALPrinterReportParameter.SetParameter(ref command, vdrPrinterReport, DORVAVO.clsEnum.enmSQLOperation.Insert);
                command.Connection = insertConnection;
                insertConnection.Open();
                // ExecuteScalar returns the first column of the first row, and that value must be
                // a boxed int. A null result, or a decimal such as an identity returned as
                // numeric, makes the cast throw and leaves rintPKRowJustInserted at its previous
                // value.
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
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPrinterReportParameter clsDALPrinterReportParameter = new DORVAVO.clsDALPrinterReportParameter();
            try
            {
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spInsertPrinterReport";
                clsDALPrinterReportParameter.SetParameter(ref command, vdrPrinterReport, DORVAVO.clsEnum.enmSQLOperation.Insert);
                command.Connection = rcnn;
                // rtrn must belong to rcnn. SqlClient refuses to execute a command whose
                // transaction is on another connection, or one with no transaction while the
                // connection has a pending local transaction.
                command.Transaction = rtrn;
                // If this cast throws, the procedure has already run inside rtrn, so the
                // transaction stays open for the caller to roll back or commit.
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
        /// Updates one row on its own connection and returns false when the procedure reports zero
        /// affected rows.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportRow vdrPrinterReport)
        {
            bool blnSuccess = true;
            string connectionString = "";
            int numRowsAffected = 0;
            DORVAVO.clsDALPrinterReportParameter clsDALPrinterReportParameter = new DORVAVO.clsDALPrinterReportParameter();
            try
            {
                clsConnection connection = new clsConnection();
                blnSuccess = connection.GetConnectionString(ref connectionString);
                SqlConnection updateConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spUpdatePrinterReport";
                clsDALPrinterReportParameter.SetParameter(ref command, vdrPrinterReport, DORVAVO.clsEnum.enmSQLOperation.Update);
                command.Connection = updateConnection;
                updateConnection.Open();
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
        /// Runs the same update inside the caller's transaction. A false result does not undo
        /// anything, so the caller still decides whether to commit or roll back.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            int numRowsAffected = 0;
            DORVAVO.clsDALPrinterReportParameter clsDALPrinterReportParameter = new DORVAVO.clsDALPrinterReportParameter();
            try
            {
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                command.CommandText = "spUpdatePrinterReport";
                clsDALPrinterReportParameter.SetParameter(ref command, vdrPrinterReport, DORVAVO.clsEnum.enmSQLOperation.Update);
                command.Connection = rcnn;
                command.Transaction = rtrn;
                // This runs on rcnn as given. If that connection is not open, ExecuteNonQuery
                // throws InvalidOperationException.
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

        public bool SelectByFKPrinter(int vintFK, ref DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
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
                command.CommandText = "spSelectByFKForPrinterReportByPrinter";
                command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                command.Connection = selectConnection;
                selectConnection.Open();
                rdtPrinterReport.Load(command.ExecuteReader());
                if (rdtPrinterReport.Rows.Count == 0)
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

        public bool SelectByFKReport(int vintFK, ref DORVAVO.Datasets.Standard.dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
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
                command.CommandText = "spSelectByFKForPrinterReportByReport";
                command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                command.Connection = selectConnection;
                selectConnection.Open();
                rdtPrinterReport.Load(command.ExecuteReader());
                if (rdtPrinterReport.Rows.Count == 0)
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
        /// Deletes every row the ByPrinter procedure matches for vintFK. With 3 matches the count
        /// is 3 and the flag stays as the lookup set it; with none, it is false.
        /// </summary>
        public bool DeleteByFKPrinter(int vintFK)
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
                command.CommandText = "spDeleteByFKForPrinterReportByPrinter";
                command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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
        /// Works the same way as DeleteByFKPrinter, through the ByReport procedure.
        /// </summary>
        public bool DeleteByFKReport(int vintFK)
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
                command.CommandText = "spDeleteByFKForPrinterReportByReport";
                command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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


    }

}
