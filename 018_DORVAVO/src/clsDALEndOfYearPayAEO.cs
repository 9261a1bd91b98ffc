/*
 * Runs a fixed set of SQL Server stored procedures that read, insert, update and delete rows of
 * one table, passing data through the typed DataTable and row classes of dstEndOfYearPayAEO. Most
 * methods get a connection string from clsConnection, open their own connection, run one procedure
 * and close the connection again. The Insert and Update overloads that take a connection and a
 * transaction run on the caller's open connection instead. Reads load results into a table the
 * caller passes in, while writes take their parameter values from a typed row through
 * clsDALEndOfYearPayAEOParameter. Each method returns a bool for found or affected rows, and any
 * exception goes on to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    #region EndOfYearPayAEO STANDARD Data Access Layer

    /// <summary>
    /// Keeps no state between calls; each method starts from a fresh connection string or from the
    /// connection handed to it.
    /// </summary>
    public class clsDALEndOfYearPayAEO
    {
        /// <summary>
        /// Loads the row whose key is vintPK into rdtEndOfYearPayAEO. Returns false when the table
        /// is empty after the load; otherwise it returns whatever GetConnectionString returned.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";

            try
            {
                clsConnection Connect = new clsConnection();
                // The bool from GetConnectionString becomes the method's result unless the row
                // check below clears it, so a false from here is returned even when rows are
                // found.
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                // With CommandType.StoredProcedure, CommandText is taken as a procedure name and
                // the parameters are bound by name rather than spliced into SQL text.
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spSelect1EndOfYearPayAEO
                strProcName = "spSelect1EndOfYearPayAEO";
                myCommand.CommandText = strProcName;
                //Pass the parameters
                myCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                myCommand.Connection = myConnection;
                myConnection.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // merging on the primary key if the table defines one.
                rdtEndOfYearPayAEO.Load(myCommand.ExecuteReader());
                // Rows.Count counts every row in the table, including any that were there before
                // the call, so a table passed in with rows makes this check pass even when the
                // procedure returned nothing.
                if (rdtEndOfYearPayAEO.Rows.Count == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                // Errors do not turn into a false result; the exception is rethrown, so callers
                // must handle SqlException and other exceptions themselves.
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }


        /// <summary>
        /// Loads every row that spSelectAllEndOfYearPayAEO returns, with no parameters, into
        /// rdtEndOfYearPayAEO. For example, an empty database table and an empty DataTable give
        /// false.
        /// </summary>
        public bool SelectRows(ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spSelectAllEndOfYearPayAEO
                strProcName = "spSelectAllEndOfYearPayAEO";
                myCommand.CommandText = strProcName;
                myCommand.Connection = myConnection;
                myConnection.Open();
                rdtEndOfYearPayAEO.Load(myCommand.ExecuteReader());
                // As in SelectRow, this counts rows already in the table passed in, not only the
                // rows just loaded.
                if (rdtEndOfYearPayAEO.Rows.Count == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;

        }


        /// <summary>
        /// Deletes the row with key vintPK and reports whether the procedure affected any rows.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";
            int intCountofRecordsAffected = 0;

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spDelete1EndOfYearPayAEO
                strProcName = "spDelete1EndOfYearPayAEO";
                myCommand.CommandText = strProcName;
                //Pass the parameters
                myCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                myCommand.Connection = myConnection;
                myConnection.Open();
                // ExecuteNonQuery returns the row count the procedure reports. It returns -1 when
                // the procedure turns row counts off.
                intCountofRecordsAffected = myCommand.ExecuteNonQuery();

                // Only an exact zero clears the result. A key with no matching row gives false,
                // while any other count, including -1, leaves the GetConnectionString result in
                // place.
                if (intCountofRecordsAffected == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }


        /// <summary>
        /// Runs spDeleteAllEndOfYearPayAEO with no parameters. It returns false when zero rows are
        /// affected, for example when the table is already empty.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";
            int intCountofRecordsAffected = 0;

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spDeleteAllEndOfYearPayAEO
                strProcName = "spDeleteAllEndOfYearPayAEO";
                myCommand.CommandText = strProcName;

                myCommand.Connection = myConnection;
                myConnection.Open();
                intCountofRecordsAffected = myCommand.ExecuteNonQuery();

                if (intCountofRecordsAffected == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }

        /// <summary>
        /// Inserts one typed row on its own connection and passes the new key back through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow
            (dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";
            clsDALEndOfYearPayAEOParameter myclsDALEndOfYearPayAEOParameter = new clsDALEndOfYearPayAEOParameter();

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);

                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spInsertEndOfYearPayAEO
                strProcName = "spInsertEndOfYearPayAEO";
                // SetParameter receives the command by reference and adds the parameters from the
                // typed row in Insert mode. Its parameter list must match what
                // spInsertEndOfYearPayAEO declares.
                myCommand.CommandText = strProcName;

                //Add the SPROC parameters from the typed row

                myclsDALEndOfYearPayAEOParameter.SetParameter(ref myCommand, vdrEndOfYearPayAEO,
                    clsEnum.enmSQLOperation.Insert);

                myCommand.Connection = myConnection;
                myConnection.Open();

                // ExecuteScalar returns the first column of the first row. The cast needs that
                // value to be a boxed int, so a missing row, a DBNull or another numeric type such
                // as decimal throws instead of setting the key.
                rintPKRowJustInserted = (int)myCommand.ExecuteScalar();

                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            // Insert has no row-count check, so a successful insert returns the value
            // GetConnectionString gave.
            return blnRecordExists;
        }

        /// <summary>
        /// Does the same insert on the caller's connection and transaction. rcnn must already be
        /// open and rtrn begun on it. This method neither opens, closes, commits nor rolls back, so
        /// several inserts and updates can be committed or undone together by the caller.
        /// </summary>
        public bool InsertRow
        (dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            clsDALEndOfYearPayAEOParameter myclsDALEndOfYearPayAEOParameter = new clsDALEndOfYearPayAEOParameter();

            try
            {

                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spInsertEndOfYearPayAEO
                strProcName = "spInsertEndOfYearPayAEO";
                myCommand.CommandText = strProcName;

                //Add the SPROC parameters from the typed row

                myclsDALEndOfYearPayAEOParameter.SetParameter(ref myCommand, vdrEndOfYearPayAEO,
                    clsEnum.enmSQLOperation.Insert);

                myCommand.Connection = rcnn;
                // SqlClient refuses to execute a command on a connection with a pending local
                // transaction unless the command's Transaction is set to it, so this assignment is
                // required, not optional.
                myCommand.Transaction = rtrn;

                // The same rule applies as in the other overload: the procedure must return an int
                // key in the first column, or the cast throws and the caller's transaction is left
                // for the caller to roll back.
                rintPKRowJustInserted = (int)myCommand.ExecuteScalar();

            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            // No connection string is read here, so this always returns true when no exception
            // occurs.
            return blnRecordExists;
        }
        /// <summary>
        /// Updates the stored row matching the typed row on its own connection. It returns false
        /// when the procedure affects zero rows, for example when the row's key no longer exists.
        /// </summary>
        public bool UpdateRow
            (dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";
            int intCountofRecordsAffected = 0;
            clsDALEndOfYearPayAEOParameter myclsDALEndOfYearPayAEOParameter = new clsDALEndOfYearPayAEOParameter();

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spUpdateEndOfYearPayAEO
                strProcName = "spUpdateEndOfYearPayAEO";
                myCommand.CommandText = strProcName;

                //Add the SPROC parameters from the typed row

                myclsDALEndOfYearPayAEOParameter.SetParameter(ref myCommand, vdrEndOfYearPayAEO,
                    clsEnum.enmSQLOperation.Update);

                myCommand.Connection = myConnection;
                myConnection.Open();
                intCountofRecordsAffected = myCommand.ExecuteNonQuery();

                // As with the deletes, only a count of exactly zero gives false; a -1 from a
                // procedure with row counts off leaves the result true.
                if (intCountofRecordsAffected == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }

        /// <summary>
        /// Performs the update on the caller's open connection and transaction without opening or
        /// closing either. A false result lets the caller decide whether to roll back the shared
        /// transaction.
        /// </summary>
        public bool UpdateRow
            (dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            int intCountofRecordsAffected = 0;
            clsDALEndOfYearPayAEOParameter myclsDALEndOfYearPayAEOParameter = new clsDALEndOfYearPayAEOParameter();

            try
            {

                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spUpdateEndOfYearPayAEO
                strProcName = "spUpdateEndOfYearPayAEO";
                myCommand.CommandText = strProcName;

                //Add the SPROC parameters from the typed row

                myclsDALEndOfYearPayAEOParameter.SetParameter(ref myCommand, vdrEndOfYearPayAEO,
                    clsEnum.enmSQLOperation.Update);

                myCommand.Connection = rcnn;
                myCommand.Transaction = rtrn;
                intCountofRecordsAffected = myCommand.ExecuteNonQuery();

                // A zero count here does not undo anything by itself; any earlier work in rtrn
                // stays pending until the caller commits or rolls back.
                if (intCountofRecordsAffected == 0)
                {
                    blnRecordExists = false;
                }
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }

        public bool SelectByFKEmployeeAEO(int vintFK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spSelectByFKForEndOfYearPayAEOByEmployeeAEO
                strProcName = "spSelectByFKForEndOfYearPayAEOByEmployeeAEO";
                myCommand.CommandText = strProcName;
                //Pass the parameters
                myCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                myCommand.Connection = myConnection;
                myConnection.Open();
                rdtEndOfYearPayAEO.Load(myCommand.ExecuteReader());
                if (rdtEndOfYearPayAEO.Rows.Count == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }

        /// <summary>
        /// Deletes every row linked to foreign key vintFK in one procedure call. It returns false
        /// when the procedure reports zero affected rows, for example when no rows carry that key.
        /// </summary>
        public bool DeleteByFKEmployeeAEO(int vintFK)
        {
            bool blnRecordExists = true;
            string strProcName = "";
            string strConnString = "";
            int intCountofRecordsAffected = 0;

            try
            {
                clsConnection Connect = new clsConnection();
                blnRecordExists = Connect.GetConnectionString(ref strConnString);
                SqlConnection myConnection = new SqlConnection(strConnString);
                SqlCommand myCommand = new SqlCommand();
                myCommand.CommandType = CommandType.StoredProcedure;
                //Use the stored procedure spDeleteByFKForEndOfYearPayAEOByEmployeeAEO
                strProcName = "spDeleteByFKForEndOfYearPayAEOByEmployeeAEO";
                myCommand.CommandText = strProcName;
                //Pass the parameters
                myCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                myCommand.Connection = myConnection;
                myConnection.Open();
                intCountofRecordsAffected = myCommand.ExecuteNonQuery();

                // A count of zero can mean that no rows held that key or that the procedure
                // removed nothing. The method does not tell these cases apart.
                if (intCountofRecordsAffected == 0)
                {
                    blnRecordExists = false;
                }
                myConnection.Close();
            }
            catch (SqlException myErrorSQLException)
            {
                blnRecordExists = false;
                throw myErrorSQLException;
            }
            catch (Exception myGeneralException)
            {
                blnRecordExists = false;
                throw myGeneralException;
            }
            return blnRecordExists;
        }
    }

    #endregion
}
