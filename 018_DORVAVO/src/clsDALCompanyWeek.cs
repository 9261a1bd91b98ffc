/*
 * Reads and writes company week records through stored procedures, including lookups by company
 * and week number and by company and a date. Methods without connection arguments obtain a
 * connection string from clsConnection, open their own SqlConnection for a single call and close
 * it in a finally block. The InsertRow and UpdateRow overloads that take a SqlConnection and
 * SqlTransaction instead run on the caller's open connection and leave transaction control and
 * closing to the caller. Reads fill a caller-supplied typed table and return false when it holds
 * no rows, deletes and updates return false when no row was affected, and inserts return the new
 * key through a ref argument. Exceptions are rethrown rather than turned into a false result.
 */
namespace DORVAVO
{
    using System;
    using DORVAVO.Datasets.Standard;
    using System.Data;
    using System.Data.SqlClient;

    /// <summary>
    /// The class keeps no fields, so nothing carries over between calls and each public method can
    /// be called on its own.
    /// </summary>
    public class clsDALCompanyWeek
    {
        #region Public functions

        /// <summary>
        /// Selects records by FK for a company and a week number
        /// </summary>
        /// <param name="vintFK">Company FK</param>
        /// <param name="lngMonthNumber">Week number</param>
        /// <param name="rdtCompanyWeek">Data table to be populated and returned</param>
        public bool SelectCompanyWeekByCompanyWeekNumber(int vintFK , int lngMonthNumber , ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // The result begins true, is replaced by the connection string lookup, and is set to
            // false if the procedure returns no rows, so true needs both steps to succeed.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                // As a stored procedure call, parameters are bound by name, so the order of the
                // two Add calls below does not matter but the names must match the procedure's.
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyWeekByCompanyWeekNumber";
                cmm.CommandText = strSQL;
           

                //Add parameters
                cmm.Parameters.Add("@lngFK" , SqlDbType.Int).Value = vintFK;
                cmm.Parameters.Add("@lngWeekNumber" , SqlDbType.Int).Value = lngMonthNumber;
                //Connect
                cmm.Connection = cnn;
                // The connection is opened before the inner try, so a failed Open goes straight to
                // the outer catch with nothing to close.
                cnn.Open();
                try
                {

                // Load appends to or merges with rows already in rdtCompanyWeek; the table is
                // passed by ref but never replaced, so the caller's own instance is the one
                // filled, and a null table throws when Load is called.
                rdtCompanyWeek.Load(cmm.ExecuteReader());

                // Because old rows count too, a table handed in with one leftover row reports true
                // even if this week number matched nothing.
                if (rdtCompanyWeek.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    // Close runs in the finally block, so the connection is closed on success and
                    // on an exception.
                    cnn.Close();
                }

            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Sends a date and a company key to a procedure that picks the week; which week counts as
        /// next is decided inside the procedure, and the result follows the same empty-table rule
        /// as the other reads.
        /// </summary>
        public bool SelectNextByFKCompanyAndDate( int vintFKCompany , DateTime vdtmDueDate , ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectNextCompanyWeekByDate";
                cmm.CommandText = strSQL;

                //Add parameters
                cmm.Parameters.Add("@dtmDate" , SqlDbType.DateTime).Value = vdtmDueDate;
                // Here the company parameter is named @intFKCompany, not @lngFK as in the other
                // company lookups, and it is bound by that name.
                cmm.Parameters.Add("@intFKCompany" , SqlDbType.Int).Value = vintFKCompany;

                //Connect
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                rdtCompanyWeek.Load(cmm.ExecuteReader());

                // False here means the procedure returned no week for that company and date into
                // an empty table.
                if (rdtCompanyWeek.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }


            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Sends the same date and company parameters as SelectNextByFKCompanyAndDate to a
        /// different procedure, which alone decides which week is returned.
        /// </summary>
        public bool SelectLastByFKCompanyAndDate( int vintFKCompany , DateTime vdtmDueDate , ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {

            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectLastCompanyWeekByDate";
                cmm.CommandText = strSQL;

                //Add parameters
                cmm.Parameters.Add("@dtmDate" , SqlDbType.DateTime).Value = vdtmDueDate;
                cmm.Parameters.Add("@intFKCompany" , SqlDbType.Int).Value = vintFKCompany;

                //Connect
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                rdtCompanyWeek.Load(cmm.ExecuteReader());

                if (rdtCompanyWeek.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }


            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Selects one CompanyWeek record by PK and returns it in a table
        /// </summary>
        /// <param name="vintPK">PK of the CompanyWeek to select</param>
        /// <param name="rdtCompanyWeek">DataTable object that is to be populated and returned</param>
        public bool SelectRow(int vintPK , ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Reads one week by primary key; true needs the connection string lookup to succeed
            // and at least one row to be loaded.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1CompanyWeek";
                cmm.CommandText = strSQL;
                // A key with no record gives an empty result and a false return, not an exception.
                cmm.Parameters.Add("@lngPK" , SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                rdtCompanyWeek.Load(cmm.ExecuteReader());

                if (rdtCompanyWeek.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Selects all rows from CompanyWeek
        /// </summary>
        /// <param name="rdtCompanyWeek">DataTable that is to be populated and returned</param>
        public bool SelectRows(ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Loads everything the select-all procedure returns, with no parameters; only an empty
            // result in an empty table gives false.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllCompanyWeek";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                // The connection stays open until Load has read every row, and the finally block
                // then closes it.
                rdtCompanyWeek.Load(cmm.ExecuteReader());

                if (rdtCompanyWeek.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes all records in CompanyWeek at the given PK
        /// </summary>
        /// <param name="vintPK">PK of the CompanyWeek to delete</param>
        public bool DeleteRow(int vintPK)
        {
            // Deletes by primary key and returns false when the server reports zero affected rows,
            // for example for a key with no record.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRecordsAffected = 0;
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1CompanyWeek";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngPK" , SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                // ExecuteNonQuery gives the server's affected-row count, or -1 if the procedure
                // turns counts off with SET NOCOUNT ON.
                intRecordsAffected = cmm.ExecuteNonQuery();

                // One row deleted gives 1 and true, a missing key gives 0 and false, and -1 passes
                // this test and returns true.
                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes all records in CompanyWeek
        /// </summary>
        public bool DeleteRows()
        {
            // Calls the delete-all procedure with no parameters, using the same zero-count rule,
            // so running it when nothing is stored returns false.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRecordsAffected = 0;
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllCompanyWeek";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                intRecordsAffected = cmm.ExecuteNonQuery();

                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts a single record into CompanyWeek
        /// </summary>
        /// <param name="vdrCompanyWeek">CompanyWeekRow object containing data to be inserted</param>
        /// <param name="rintPKRowJustInserted">The record's new primary key</param>
        public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek , ref int rintPKRowJustInserted)
        {
            // Opens its own connection for one insert; with no affected-row check, a normal return
            // passes back the connection string lookup result.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            clsDALCompanyWeekParameter objDALCompanyWeekParameter = new clsDALCompanyWeekParameter();
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyWeek";
                cmm.CommandText = strSQL;
                // The parameter helper receives the command by ref, the row and the Insert
                // operation, and adds the procedure's parameters; it must run before
                // ExecuteScalar.
                objDALCompanyWeekParameter.SetParameter(ref cmm , vdrCompanyWeek , clsEnum.enmSQLOperation.Insert);
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                // The new key is read from the first column of the first row; the unboxing cast to
                // int throws if that value is null or of another type such as decimal, so the
                // procedure has to return an int.
                rintPKRowJustInserted = (int)cmm.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// rcnn must already be open and rtrn must belong to it; this method runs one command and
        /// leaves commit, rollback and closing to the caller.
        /// </summary>
        public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek , ref int rintPKRowJustInserted , ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            clsDALCompanyWeekParameter objDALCompanyWeekParameter = new clsDALCompanyWeekParameter();
            try
            {
                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyWeek";
                cmm.CommandText = strSQL;
                objDALCompanyWeekParameter.SetParameter(ref cmm , vdrCompanyWeek , clsEnum.enmSQLOperation.Insert);
                cmm.Connection = rcnn;
                // SqlClient throws if a command runs on a connection with a pending local
                // transaction without that transaction assigned, so this line is needed for the
                // call to run at all.
                cmm.Transaction = rtrn;
                // The key returned belongs to a row that remains only if the caller's transaction
                // later commits.
                rintPKRowJustInserted = (int)cmm.ExecuteScalar();

            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }

            // Any failure is rethrown, so this overload returns true whenever it returns.
            return blnSuccess;

        }

        /// <summary>
        /// Updates a single row in CompanyWeek
        /// </summary>
        /// <param name="vdrCompanyWeek">CompanyWeek record object containing the record to be updated</param>
        public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek)
        {
            // True needs the connection string lookup to succeed and the update to affect at least
            // one row.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRecordsAffected = 0;
            clsDALCompanyWeekParameter objDALCompanyWeekParameter = new clsDALCompanyWeekParameter();
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyWeek";
                cmm.CommandText = strSQL;
                // The same helper as the insert is used, switched to Update mode, so both
                // operations take their values from the same row type.
                objDALCompanyWeekParameter.SetParameter(ref cmm , vdrCompanyWeek , clsEnum.enmSQLOperation.Update);
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                intRecordsAffected = cmm.ExecuteNonQuery();
                // Zero affected rows, for instance when the row sent matches no stored record,
                // gives false rather than an exception; -1 from suppressed counts is treated as
                // success.
                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Runs on the caller's open connection and transaction, and unlike the own-connection
        /// overload its result depends only on the affected-row count.
        /// </summary>
        public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek , ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intRecordsAffected = 0;
            clsDALCompanyWeekParameter objDALCompanyWeekParameter = new clsDALCompanyWeekParameter();
            try
            {

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyWeek";
                cmm.CommandText = strSQL;
                objDALCompanyWeekParameter.SetParameter(ref cmm , vdrCompanyWeek , clsEnum.enmSQLOperation.Update);
                cmm.Connection = rcnn;
                // Binding the command to rtrn lets the caller commit or roll back this update
                // together with the other commands on the same transaction.
                cmm.Transaction = rtrn;
                intRecordsAffected = cmm.ExecuteNonQuery();
                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Selects records by FK and returns them in a table
        /// </summary>
        /// <param name="vintFK">FK to select for</param>
        /// <param name="rdtCompanyWeek">DataTable object to be populated and returned</param>
        public bool SelectByFKCompany(int vintFK , ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Loads every week the by-company procedure returns for the key; false only when the
            // table ends up with no rows.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyWeekByCompany";
                cmm.CommandText = strSQL;
                // The company key is the only parameter; no week number or date narrows this read.
                cmm.Parameters.Add("@lngFK" , SqlDbType.Int).Value = vintFK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                rdtCompanyWeek.Load(cmm.ExecuteReader());

                if (rdtCompanyWeek.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes records by FK
        /// </summary>
        /// <param name="vintFK">FK of records to be deleted</param>
        public bool DeleteByFKCompany(int vintFK)
        {
            // Deletes by company key; a company with no week records gives zero affected rows and
            // a false result.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRecordsAffected = 0;
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyWeekByCompany";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngFK" , SqlDbType.Int).Value = vintFK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {

                intRecordsAffected = cmm.ExecuteNonQuery();

                // As in DeleteRow, only a count of exactly zero is false; -1 from suppressed
                // counts returns true.
                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                // Errors reach the caller as rethrown exceptions, so a false return from this
                // method never signals a database failure.
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        #endregion

    }
}
