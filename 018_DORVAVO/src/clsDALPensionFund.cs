/*
 * Data-access methods for pension fund records and the auto-enrolment, letter, compliance, export
 * and submission data around them, most of which call one named SQL Server stored procedure. Each
 * data call gets a connection string from clsConnection, builds a fresh SqlConnection and a
 * StoredProcedure SqlCommand, binds typed parameters, and then either loads rows into a
 * caller-supplied typed DataTable or runs a non-query, closing the connection in a finally block.
 * The bool result reports rows found or affected: it is false for an empty table or a zero
 * affected-row count. Database and other errors are rethrown, not turned into false. The overloads
 * of InsertRow and UpdateRow that take a connection and transaction run inside what the caller
 * owns and never open or close it. Several private helpers take the procedure name as a string, so
 * thin public wrappers can share one body.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Keeps no connection, command or transaction between calls: each data method creates its own
    /// clsConnection, SqlConnection and SqlCommand as locals. Calls on one instance therefore share
    /// nothing except the filter reference behind the property below. The two overloads that
    /// receive the caller's SqlConnection and SqlTransaction use those objects only for the length
    /// of the call.
    /// </summary>
    public class clsDALPensionFund
    {
        /// <summary>
        /// Backing field for objDALPensionFundFilters. The constructor leaves it null until a
        /// caller assigns it. The methods below take their filter object as an argument rather than
        /// reading this field, so setting it does not change what they query.
        /// </summary>
        private clsDALPensionFundFilters mobjDALPensionFundFilters;

        /// <summary>
        /// Loads the pension fund whose key is vintPK through spSelect1PensionFund into
        /// rdtPensionFund. Returns true when the table holds rows afterwards. The table is passed
        /// by ref but never replaced. DataTable.Load adds to, or merges with, any rows already
        /// present, so a table reused from an earlier call can make the result true even when this
        /// key matched nothing. Example: an empty table and key 42 with no record leave Rows.Count
        /// at 0, and the method returns false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // GetConnectionString's own bool seeds blnReturn, and later steps can only lower
                // it to false. A false from this call is therefore returned even if rows load
                // afterwards. The string is fetched on every call and is not cached in the class.
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                // With StoredProcedure, CommandText is taken as a procedure name and each
                // parameter is passed by name. The order in which parameters are added therefore
                // does not have to follow the procedure's declaration order.
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spSelect1PensionFund";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                // The connection is opened only after the command is fully built. Everything from
                // here on sits inside the inner try, so the finally closes the connection whether
                // loading succeeds or throws. If Open itself throws, there is nothing to close,
                // and the outer catch passes the exception on.
                cnn.Open();
                try
                {
                    // ExecuteReader runs the procedure, and Load reads its result set into the
                    // typed table, matching columns to the table's schema by name.
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    // The count covers the whole table, not only the rows just read. It is 0 only
                    // when the table was empty before the call and the procedure returned no rows.
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                // A SqlException from Open, ExecuteReader or the procedure itself reaches the
                // caller. A false result never signals a database error; it signals only an empty
                // table or a false from GetConnectionString.
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                // Any other failure, such as a bad conversion or a null argument met while the
                // command is built, also propagates. If the connection had been opened, the inner
                // finally has already closed it by this point.
                blnReturn = false;
                throw ex;
            }
            // Reached only when nothing threw. The result is true if the connection string call
            // succeeded and the table ended non-empty, and false otherwise.
            return blnReturn;
        }

        /// <summary>
        /// Loads every row spSelectAllPensionFund returns into rdtPensionFund, with no parameters
        /// bound. The result is false when the table is still empty afterwards, for example a fresh
        /// table and no pension fund records at all.
        /// </summary>
        public bool SelectRows(ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spSelectAllPensionFund";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes the pension fund with key vintPK through spDelete1PensionFund on a connection of
        /// its own. It reports whether the server counted any affected row, and no transaction is
        /// involved.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spDelete1PensionFund";
                cmd.CommandText = strSQL;
                // Uses the same @lngPK Int parameter as SelectRow, so a key that reads a row can
                // be passed here unchanged to delete it.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // Delete database record using ExecuteNonQuery
                    intAffectedRows = cmd.ExecuteNonQuery();
                    // ExecuteNonQuery returns the rows-affected count the server reports, or -1
                    // when no count is reported. Only exactly 0 gives false, so -1 still returns
                    // true. Example: deleting key 42 when no such record exists reports 0, and the
                    // method returns false without throwing.
                    if (intAffectedRows == 0)
                    {
                        // Set error status
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Runs spDeleteAllPensionFund with no parameters. The result is false when the server
        /// reports 0 rows affected, for example when nothing was left to delete. Any other count,
        /// including -1, returns true.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spDeleteAllPensionFund";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // Delete database record using ExecuteNonQuery
                    intAffectedRows = cmd.ExecuteNonQuery();
                    if (intAffectedRows == 0)
                    {
                        // Set error status
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Inserts vdrPensionFund through spInsertPensionFund on its own connection and writes the
        /// new row's key into rintPKRowJustInserted. There is no empty-result check, so the bool
        /// only echoes GetConnectionString. A missing key shows up as an exception from the cast
        /// below, not as false.
        /// </summary>
        public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            // Create a class to store the parameter values
            clsDALPensionFundParameter objParameter = new clsDALPensionFundParameter();
            try
            {
                // Create a new connection
                clsConnection objConnection = new clsConnection();
                // Set the connection string
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                // Create a new Command Object
                SqlCommand cmd = new SqlCommand();
                // Specify that the command we are going to use is a stored procedure
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spInsertPensionFund";
                cmd.CommandText = strSQL;
                // Create the query by associating parameters to the query
                objParameter.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Insert);
                // Open connection, execute the query and close connection
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // ExecuteScalar returns the first column of the first row the procedure
                    // selects. The unboxing cast needs that value to be a boxed int, so no row
                    // (null), DBNull or another numeric type makes it throw and leaves the
                    // caller's variable as it was. The procedure has already run by then. Example:
                    // a result of 1057 sets rintPKRowJustInserted to 1057.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            // On success the new key is already in rintPKRowJustInserted, and the bool is whatever
            // GetConnectionString returned.
            return blnReturn;
        }

        /// <summary>
        /// Same insert as the overload above, but it runs inside the caller's transaction. It
        /// neither opens nor closes rcnn, so the caller must pass an open connection with rtrn
        /// begun on it, then commit or roll back afterwards. Neither ref argument is reassigned
        /// here, so the caller's references come back unchanged.
        /// </summary>
        public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strSQL = "";
            // Create a class to store the parameter values
            clsDALPensionFundParameter objParameter = new clsDALPensionFundParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spInsertPensionFund";
                cmd.CommandText = strSQL;
                // Create the query by associating parameters to the query
                objParameter.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Insert);
                // rcnn must already be open. This overload never calls Open or Close, so several
                // inserts and updates can share the one connection and transaction.
                cmd.Connection = rcnn;
                // SqlClient will not execute a command on a connection that has a pending local
                // transaction unless the command's Transaction is set to it, so this line is
                // required. rtrn must belong to rcnn.
                cmd.Transaction = rtrn;
                // The cast has the same rules as in the other overload. There is no finally here,
                // so after an exception the connection stays open and the transaction pending, and
                // the caller decides whether to roll back.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Writes vdrPensionFund back through spUpdatePensionFund on its own connection, with
        /// parameters built by the shared parameter helper in Update mode. The result is false when
        /// the server reports 0 affected rows, for example when the procedure updated nothing.
        /// </summary>
        public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            // Create a class to store the parameter values
            clsDALPensionFundParameter objParameter = new clsDALPensionFundParameter();
            try
            {
                // Create a new connection
                clsConnection objConnection = new clsConnection();
                // Set the connection string
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                // Create a new Command Object
                SqlCommand cmd = new SqlCommand();
                // Specify that the command we are going to use is a stored procedure
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spUpdatePensionFund";
                cmd.CommandText = strSQL;
                // Create the query by associating parameters to the query
                objParameter.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // Affected Rows:
                    intAffectedRows = cmd.ExecuteNonQuery();
                    // Zero affected rows gives false but no exception. Callers must check the
                    // result to notice that nothing was written. A count of -1 still returns true.
                    if (intAffectedRows == 0)
                    {
                        // Set the error status
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The command joins the caller's rcnn and rtrn, and
        /// nothing is opened, closed, committed or rolled back here.
        /// </summary>
        public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strSQL = "";
            int intAffectedRows = 0;
            // Create a class to store the parameter values
            clsDALPensionFundParameter objParameter = new clsDALPensionFundParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spUpdatePensionFund";
                cmd.CommandText = strSQL;
                // Create the query by associating parameters to the query
                objParameter.SetParameter(ref cmd, vdrPensionFund, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // Required for the same reason as in the transactional InsertRow: a command on a
                // connection with a pending transaction must carry that transaction.
                cmd.Transaction = rtrn;
                intAffectedRows = cmd.ExecuteNonQuery();
                // A 0 count returns false but leaves rtrn pending. Whether a zero should abort the
                // whole transaction is left to the caller.
                if (intAffectedRows == 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectByFKCompany(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByFK("spSelectByFKForPensionFundByCompany", vintFK, ref rdtPensionFund);
        }

        public bool SelectByFKGeneralLedger(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByFK("spSelectByFKForPensionFundByGeneralLedger", vintFK, ref rdtPensionFund);
        }

        public bool SelectByFKBeneficiary(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByFK("spSelectByFKForPensionFundByBeneficiary", vintFK, ref rdtPensionFund);
        }

        public bool SelectByFKAEGroup(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByFK("spSelectByFKForPensionFundByAEGroup", vintFK, ref rdtPensionFund);
        }

        public bool SelectByFKPaymentSource(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByFK("spSelectByFKForPensionFundByPaymentSource", vintFK, ref rdtPensionFund);
        }

        private bool SelectPensionFundByFK(string vstrProcedure, int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                // vstrProcedure is used verbatim as the procedure name. Because the helper is
                // private, only the fixed names in the wrappers above reach it.
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Thin wrapper over DeletePensionFundByFK for spDeleteByFKForPensionFundByCompany. The
        /// result is false when no pension fund had that company key.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            return DeletePensionFundByFK("spDeleteByFKForPensionFundByCompany", vintFK);
        }

        public bool DeleteByFKGeneralLedger(int vintFK)
        {
            return DeletePensionFundByFK("spDeleteByFKForPensionFundByGeneralLedger", vintFK);
        }

        public bool DeleteByFKBeneficiary(int vintFK)
        {
            return DeletePensionFundByFK("spDeleteByFKForPensionFundByBeneficiary", vintFK);
        }

        public bool DeleteByFKAEGroup(int vintFK)
        {
            return DeletePensionFundByFK("spDeleteByFKForPensionFundByAEGroup", vintFK);
        }

        /// <summary>
        /// Shared body for the DeleteByFK wrappers, including DeleteByFKPaymentSource further down.
        /// It runs vstrProcedure on its own connection and returns false when the server reports 0
        /// affected rows. A key with nothing under it therefore returns false rather than throwing.
        /// </summary>
        private bool DeletePensionFundByFK(string vstrProcedure, int vintFK)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // @lngFK is the only parameter, the same name the select helper uses, so each
                // delete procedure must accept that name.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // Delete database record using ExecuteNonQuery
                    intAffectedRows = cmd.ExecuteNonQuery();
                    if (intAffectedRows == 0)
                    {
                        // Set error status
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectByWPKPensionFund(int vlngWPK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spSelectByWPKForPensionFundByPensionFund";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK;
                // Open connection, then populate the DataTable with data from the SQL command
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool DeleteByFKPaymentSource(int vintFK)
        {
            return DeletePensionFundByFK("spDeleteByFKForPensionFundByPaymentSource", vintFK);
        }

        /// <summary>
        /// Plain get and set over the field. The setter stores the reference it is given, without
        /// validation.
        /// </summary>
        public clsDALPensionFundFilters objDALPensionFundFilters
        {
            get { return mobjDALPensionFundFilters; }
            set { mobjDALPensionFundFilters = value; }
        }

        /// <summary>
        /// Picks one of four company auto-enrolment status procedures from
        /// vobjPensionFundFilters.enmCompanyAEStatus and loads the result into the status view
        /// table. Only the status is read from the filter object, and no parameters are bound.
        /// Example: Staged runs spxSelectCompanyAutoEnrolmentStatusFilterStagedOrderByCompanyName.
        /// A null filter throws before any connection opens.
        /// </summary>
        public bool SelectCompanyAutoEnrolmentStatusRows(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentStatus, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (vobjPensionFundFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.All)
                {
                    strSQL = "spxSelectCompanyAutoEnrolmentStatusOrderByCompanyName";
                }
                else if (vobjPensionFundFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.NotStaged)
                {
                    strSQL = "spxSelectCompanyAutoEnrolmentStatusFilterNotStagedOrderByCompanyName";
                }
                else if (vobjPensionFundFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.Staged)
                {
                    strSQL = "spxSelectCompanyAutoEnrolmentStatusFilterStagedOrderByCompanyName";
                }
                else if (vobjPensionFundFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.Warnings)
                {
                    strSQL = "spxSelectCompanyAutoEnrolmentStatusFilterWarningsOrderByCompanyName";
                }
                // Statuses other than All, NotStaged, Staged and Warnings match no branch, so
                // strSQL still holds its initial empty string when it is assigned here.
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyAutoEnrolmentStatus.Load(cmd.ExecuteReader());
                    if (rdtCompanyAutoEnrolmentStatus.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads spxSelectCompanyAutoEnrolmentForKPIs, which takes no parameters, into the same
        /// view table type that SelectCompanyAutoEnrolmentStatusRows fills. One table type
        /// therefore holds both the status-filtered list and this unfiltered set.
        /// </summary>
        public bool SelectRowsForFilterAndCount(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentForKPIs)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectCompanyAutoEnrolmentForKPIs";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyAutoEnrolmentForKPIs.Load(cmd.ExecuteReader());
                    if (rdtCompanyAutoEnrolmentForKPIs.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads spxSelectAEPostStagingSummaryForKPIs with no parameters. It shares its table type
        /// with SelectAEPostStagingSummaryBySection, whose status value picks among narrower
        /// procedures.
        /// </summary>
        public bool SelectAEPostStagingRowsForFilterAndCount(ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtPostStagingForKPIs)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAEPostStagingSummaryForKPIs";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPostStagingForKPIs.Load(cmd.ExecuteReader());
                    if (rdtPostStagingForKPIs.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the company auto-enrolment checklist view through
        /// spxSelectCompanyAutoEnrolmentChecklist. No parameter is bound, so the rows are whatever
        /// the procedure returns. The result is false when the table is empty afterwards.
        /// </summary>
        public bool SelectCompanyAutoEnrolmentChecklistRows(ref dstxCompanyAutoEnrolmentChecklist.vwCompanyAutoEnrolmentChecklistDataTable rdtCompanyAutoEnrolmentChecklist, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectCompanyAutoEnrolmentChecklist";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyAutoEnrolmentChecklist.Load(cmd.ExecuteReader());
                    if (rdtCompanyAutoEnrolmentChecklist.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads spxSelectCompanyAutoEnrolmentSettingsSummary into its own summary view table. No
        /// parameter is bound, and the empty-table rule is the same as elsewhere in the class.
        /// </summary>
        public bool SelectCompanyAutoEnrolmentSettingsSummaryRows(ref dstxCompanyAutoEnrolmentSettingsSummary.vwCompanyAutoEnrolmentSettingsSummaryDataTable rdtCompanyAutoEnrolmentSettingsSummary, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectCompanyAutoEnrolmentSettingsSummary";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyAutoEnrolmentSettingsSummary.Load(cmd.ExecuteReader());
                    if (rdtCompanyAutoEnrolmentSettingsSummary.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads spxSelectCompanyDefaultPensionSummary into the default pension summary table. No
        /// parameter is bound, and the result is false only when the table is empty afterwards.
        /// </summary>
        public bool SelectCompanyDefaultPensionSummaryRows(ref dstxCompanyDefaultPensionSummary.vwCompanyDefaultPensionSummaryDataTable rdtCompanyDefaultPensionSummary, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectCompanyDefaultPensionSummary";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyDefaultPensionSummary.Load(cmd.ExecuteReader());
                    if (rdtCompanyDefaultPensionSummary.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads one employee's auto-enrolment activity. intPKEmployee is the only value read from
        /// the filter object, sent as lngPKEmployee to spxSelectEmployeeAutoEnrolmentActivity.
        /// Example: intPKEmployee 310 loads that employee's rows, and the result is false if there
        /// are none.
        /// </summary>
        public bool SelectEmployeeAutoEnrolmentActivityRows(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectEmployeeAutoEnrolmentActivity";
                // Set the parameters
                SqlParameter prmPKEmployee = new SqlParameter("lngPKEmployee", (object)vobjPensionFundFilters.intPKEmployee);
                // The (object) cast selects the name-and-value SqlParameter constructor. The
                // parameter's SqlDbType is then inferred from the boxed int instead of being
                // given, as it is in the Add(name, SqlDbType) calls elsewhere.
                cmd.Parameters.Add(prmPKEmployee);
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtEmployeeAutoEnrolmentActivity.Load(cmd.ExecuteReader());
                    if (rdtEmployeeAutoEnrolmentActivity.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same single-employee pattern as the activity load: intPKEmployee is sent as
        /// lngPKEmployee to spxSelectEmployeeAutoEnrolmentContributionSummary, and rows go into the
        /// contribution summary table.
        /// </summary>
        public bool SelectEmployeeAutoEnrolmentContributionSummary(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectEmployeeAutoEnrolmentContributionSummary";
                // Set the parameters
                SqlParameter prmPKEmployee = new SqlParameter("lngPKEmployee", (object)vobjPensionFundFilters.intPKEmployee);
                cmd.Parameters.Add(prmPKEmployee);
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtEmployeeAutoEnrolmentContributionSummary.Load(cmd.ExecuteReader());
                    if (rdtEmployeeAutoEnrolmentContributionSummary.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fetches one page of a company's contributions for a single pay period. Company, pay
        /// period, pay frequency and pension fund select the rows, and page number and rows per
        /// page choose the page. Example: intPageNumber 2 and intRowsPerPage 50 are passed to the
        /// procedure as 2 and 50 unchanged. Page counting is left to the procedure. Results use the
        /// same table type as SelectEmployeeAutoEnrolmentContributionSummary.
        /// </summary>
        public bool SelectCompanyAutoEnrolmentContributionsByPayPeriod(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectCompanyAutoEnrolmentContributionByPayPeriodOrderBySurname";
                // Set the parameters
                SqlParameter prmPKCompany = new SqlParameter("lngPKCompany", (object)vobjPensionFundFilters.intPKCompany);
                cmd.Parameters.Add(prmPKCompany);
                SqlParameter prmPayWM = new SqlParameter("lngPayWM", (object)vobjPensionFundFilters.intPayWM);
                cmd.Parameters.Add(prmPayWM);
                SqlParameter prmPKLUPayFrequency = new SqlParameter("lngPKLUPayFrequency", (object)vobjPensionFundFilters.intPKLUPayFrequency);
                cmd.Parameters.Add(prmPKLUPayFrequency);
                SqlParameter prmPKPensionFund = new SqlParameter("lngPKPensionFund", (object)vobjPensionFundFilters.intPKPensionFund);
                cmd.Parameters.Add(prmPKPensionFund);
                // The paging parameters are named intPageNumber and intRowsPerPage, unlike the
                // lng-prefixed key parameters. Since procedures bind by name, both names must
                // match the procedure's own.
                SqlParameter prmPageNumber = new SqlParameter("intPageNumber", (object)vobjPensionFundFilters.intPageNumber);
                cmd.Parameters.Add(prmPageNumber);
                SqlParameter prmRowsPerPage = new SqlParameter("intRowsPerPage", (object)vobjPensionFundFilters.intRowsPerPage);
                cmd.Parameters.Add(prmRowsPerPage);
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtEmployeeAutoEnrolmentContributionSummary.Load(cmd.ExecuteReader());
                    if (rdtEmployeeAutoEnrolmentContributionSummary.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Paged activity list for one company and pay period, built like the contributions method
        /// above but without a pension fund key. The activity type in the filter chooses among five
        /// procedures: Enrolled, Postponement, OptOut and PensionEnd each have their own, and every
        /// other value runs the general activity procedure.
        /// </summary>
        public bool SelectCompanyAutoEnrolmentActivityByPayPeriod(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                switch (vobjPensionFundFilters.enmGeneralActivityType)
                {
                    case GalneRen.AutoEnrolment.Enums.GeneralActivityType.Enrolled:
                        strSQL = "spxSelectCompanyAutoEnrolmentEnrolledActivityByPayPeriodOrderBySurname";
                        break;
                    case GalneRen.AutoEnrolment.Enums.GeneralActivityType.Postponement:
                        strSQL = "spxSelectCompanyAutoEnrolmentPostponementActivityByPayPeriodOrderBySurname";
                        break;
                    case GalneRen.AutoEnrolment.Enums.GeneralActivityType.OptOut:
                        strSQL = "spxSelectCompanyAutoEnrolmentOptOutActivityByPayPeriodOrderBySurname";
                        break;
                    case GalneRen.AutoEnrolment.Enums.GeneralActivityType.PensionEnd:
                        strSQL = "spxSelectCompanyAutoEnrolmentPensionEndActivityByPayPeriodOrderBySurname";
                        break;
                    // Because of this default, strSQL is always set, unlike in the if-chains used
                    // for the CompanyAEStatus filters.
                    default:
                        strSQL = "spxSelectCompanyAutoEnrolmentActivityByPayPeriodOrderBySurname";
                        break;
                }
                // Set the parameters
                SqlParameter prmPKCompany = new SqlParameter("lngPKCompany", (object)vobjPensionFundFilters.intPKCompany);
                cmd.Parameters.Add(prmPKCompany);
                SqlParameter prmPayWM = new SqlParameter("lngPayWM", (object)vobjPensionFundFilters.intPayWM);
                cmd.Parameters.Add(prmPayWM);
                SqlParameter prmPKLUPayFrequency = new SqlParameter("lngPKLUPayFrequency", (object)vobjPensionFundFilters.intPKLUPayFrequency);
                cmd.Parameters.Add(prmPKLUPayFrequency);
                SqlParameter prmPageNumber = new SqlParameter("intPageNumber", (object)vobjPensionFundFilters.intPageNumber);
                cmd.Parameters.Add(prmPageNumber);
                SqlParameter prmRowsPerPage = new SqlParameter("intRowsPerPage", (object)vobjPensionFundFilters.intRowsPerPage);
                cmd.Parameters.Add(prmRowsPerPage);
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtEmployeeAutoEnrolmentActivity.Load(cmd.ExecuteReader());
                    if (rdtEmployeeAutoEnrolmentActivity.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Pages through one company's employee auto-enrolment summary. The company key, page
        /// number and rows per page are the only inputs, and the result is false when the page
        /// comes back empty.
        /// </summary>
        public bool SelectEmployeeAutoEnrolmentSummary(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectEmployeeAutoEnrolmentSummaryOrderBySurname";
                // Set the parameters
                SqlParameter prmPKCompany = new SqlParameter("@lngPKCompany", (object)vobjPensionFundFilters.intPKCompany);
                // Binds the company key with the name @lngPKCompany through the name-and-value
                // constructor, so its SqlDbType comes from the boxed int, as in the paging
                // parameters that follow.
                cmd.Parameters.Add(prmPKCompany);
                SqlParameter prmPageNumber = new SqlParameter("intPageNumber", (object)vobjPensionFundFilters.intPageNumber);
                cmd.Parameters.Add(prmPageNumber);
                SqlParameter prmRowsPerPage = new SqlParameter("intRowsPerPage", (object)vobjPensionFundFilters.intRowsPerPage);
                cmd.Parameters.Add(prmRowsPerPage);
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtEmployeeAutoEnrolmentSummary.Load(cmd.ExecuteReader());
                    if (rdtEmployeeAutoEnrolmentSummary.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Unpaged variant of SelectEmployeeAutoEnrolmentSummary. It sends the same company key to
        /// a different procedure with no page parameters, so every row for the company loads in one
        /// call.
        /// </summary>
        public bool SelectEmployeeAutoEnrolmentSummaryByCompany(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters vobjPensionFundFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectEmployeeAutoEnrolmentSummaryByCompany";
                // Set the parameters
                SqlParameter prmPKCompany = new SqlParameter("@lngPKCompany", (object)vobjPensionFundFilters.intPKCompany);
                cmd.Parameters.Add(prmPKCompany);
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtEmployeeAutoEnrolmentSummary.Load(cmd.ExecuteReader());
                    if (rdtEmployeeAutoEnrolmentSummary.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectByAcknowledgementID(int vintAcknowledgementID, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundByAcknowledgementID";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = vintAcknowledgementID;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectBySchemeRef(string vstrSchemeRef, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundBySchemeRef";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strSchemeRef", SqlDbType.VarChar).Value = vstrSchemeRef;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Narrows the scheme-reference lookup by payment source. Both strings are bound as
        /// NVarChar without explicit sizes, and matching rows go into the plain pension fund table.
        /// The result is false when that table is empty.
        /// </summary>
        public bool SelectBySchemeRefAndPaymentSource(string vstrSchemeRef, string vstrPaymentSource, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundBySchemeRefAndPaymentSource";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vstrSchemeRef;
                cmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = vstrPaymentSource;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Runs spxDeleteNESTContributionScheduleByCompanyAndStatus for one company and payment
        /// status on its own connection. The result is false when the server reports 0 affected
        /// rows. Example: company 12 with a status that matches nothing reports 0 and returns
        /// false, without an exception.
        /// </summary>
        public bool DeleteByCompanyAndPaymentStatus(int vlngPKCompany, int vintenmPaymentStatus)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxDeleteNESTContributionScheduleByCompanyAndStatus";
                cmd.CommandText = strSQL;
                // Both values are sent as Int. The payment status arrives as a plain int, so a
                // caller holding an enum converts it before the call.
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = vintenmPaymentStatus;
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // Delete database record using ExecuteNonQuery
                    intAffectedRows = cmd.ExecuteNonQuery();
                    if (intAffectedRows == 0)
                    {
                        // Set error status
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectPensionFundByBeneficiaryTypeDescriptionAndCompany(string vstrBeneficiaryTypeDescription, int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundByBeneficiaryTypeDescriptionAndCompany";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strBeneficiaryTypeDescription", SqlDbType.NVarChar).Value = vstrBeneficiaryTypeDescription;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Finds a company's pension funds by NEST group reference. The result is false when the
        /// table is empty afterwards.
        /// </summary>
        public bool SelectPensionFundByNESTGroupReference(string vstrNestGroupReference, int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundByNESTGroupReference";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // Parameters are bound by name, so adding @lngFKCompany before
                // @strNESTGroupReference has no effect on how the procedure receives them.
                cmd.Parameters.Add("@strNESTGroupReference", SqlDbType.NVarChar).Value = vstrNestGroupReference;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectPensionFundByGroupAndCompany(string vstrNestGroup, int vintFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundByGroupAndCompany";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strNESTGroup", SqlDbType.NVarChar).Value = vstrNestGroup;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Pairs a weekly-based procedure with a general one and lets
        /// SelectPapdisNotSubmittedForPeriod choose between them from the filter's pay frequency.
        /// The result is the Papdis rows for one pay period.
        /// </summary>
        public bool SelectPapdisAllContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            return SelectPapdisNotSubmittedForPeriod("spxSelectPapdisAllWeeklyContributionsNotSubmittedThroughAPI", "spxSelectPapdisAllContributionsNotSubmittedThroughAPI", vobjPapdisFilters, ref rdtPapdis);
        }

        /// <summary>
        /// Range version of the call above: SelectPapdisNotSubmittedForPeriodRange chooses between
        /// the weekly and general ByPayPeriodRange procedures, with start and end tax periods in
        /// place of a single pay period.
        /// </summary>
        public bool SelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRange(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            return SelectPapdisNotSubmittedForPeriodRange("spxSelectPapdisAllWeeklyContributionsNotSubmittedThroughAPIByPayPeriodRange", "spxSelectPapdisAllContributionsNotSubmittedThroughAPIByPayPeriodRange", vobjPapdisFilters, ref rdtPapdis);
        }

        /// <summary>
        /// Same selection as SelectPapdisAllContributionsNotSubmittedThroughAPI, but both candidate
        /// procedures are the NoGrouping variants.
        /// </summary>
        public bool SelectPapdisAllContributionsNotSubmittedThroughAPINoGrouping(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            return SelectPapdisNotSubmittedForPeriod("spxSelectPapdisAllWeeklyContributionsNotSubmittedThroughAPINoGrouping", "spxSelectPapdisAllContributionsNotSubmittedThroughAPINoGrouping", vobjPapdisFilters, ref rdtPapdis);
        }

        /// <summary>
        /// Range selection with the NoGrouping variants, again choosing the weekly or general
        /// procedure by the filter's pay frequency.
        /// </summary>
        public bool SelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            return SelectPapdisNotSubmittedForPeriodRange("spxSelectPapdisAllWeeklyContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping", "spxSelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping", vobjPapdisFilters, ref rdtPapdis);
        }

        /// <summary>
        /// True only for the pay frequency lookup values 2, 3 and 4. Any other value, including 0
        /// or 1, counts as not weekly-based. Example: 3 gives true, and 1 gives false.
        /// </summary>
        private static bool IsWeeklyBasedPayFrequency(int vintPKLUPayFrequency)
        {
            return vintPKLUPayFrequency == 4 || vintPKLUPayFrequency == 3 || vintPKLUPayFrequency == 2;
        }

        private bool SelectPapdisNotSubmittedForPeriod(string vstrWeeklyProcedure, string vstrProcedure, clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (IsWeeklyBasedPayFrequency(vobjPapdisFilters.intPKLUPayFrequency))
                {
                    strSQL = vstrWeeklyProcedure;
                }
                else
                {
                    strSQL = vstrProcedure;
                    // Added only in this branch. The weekly procedures are called without it, so
                    // they must not require a frequency parameter.
                    cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                }
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                cmd.Parameters.Add("@lngPKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intPKPensionFund;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        private bool SelectPapdisNotSubmittedForPeriodRange(string vstrWeeklyProcedure, string vstrProcedure, clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (IsWeeklyBasedPayFrequency(vobjPapdisFilters.intPKLUPayFrequency))
                {
                    strSQL = vstrWeeklyProcedure;
                }
                else
                {
                    strSQL = vstrProcedure;
                    // As in the single-period helper, the frequency is sent only to the general
                    // procedure. The weekly procedure is told nothing about which of 2, 3 or 4 was
                    // chosen.
                    cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                }
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngTaxWMStart", SqlDbType.Int).Value = vobjPapdisFilters.intTaxWMStart;
                cmd.Parameters.Add("@lngTaxWMEnd", SqlDbType.Int).Value = vobjPapdisFilters.intTaxWMEnd;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                cmd.Parameters.Add("@lngPKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intPKPensionFund;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the pre-staging assessment for one company, with intPKCompany as the only value
        /// read from the filter. Unlike the other Papdis loads, it fills through a SqlDataAdapter
        /// instead of DataTable.Load.
        /// </summary>
        public bool SelectPapdisPreStagingAssessment(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisPreStagingAssessment";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                // Open connection, then populate the DataTable with data from the SQL command
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // The connection is already open, so Fill leaves it open, and the finally
                    // below still does the closing. Fill on a closed connection would open and
                    // close it by itself.
                    SqlDataAdapter objDataAdapter = new SqlDataAdapter(cmd);
                    objDataAdapter.Fill(rdtPapdis);
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads full membership data for one company, pay frequency, pay period, beneficiary and
        /// pension fund, all read from the filter object and bound as Int. The result is false when
        /// nothing comes back.
        /// </summary>
        public bool SelectPapdisFullMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisFullMembership";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                // The frequency is always sent here, with no weekly-based switch as in the
                // not-submitted loads, so one procedure handles every pay frequency.
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                cmd.Parameters.Add("@lngPKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intPKPensionFund;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same filter set as SelectPapdisFullMembership, but the pension fund key is replaced by
        /// strSchemeReference, bound as NVarChar.
        /// </summary>
        public bool SelectPapdisFullMembershipBySchemeReference(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisFullMembershipBySchemeReference";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                cmd.Parameters.Add("@strSchemeReference", SqlDbType.NVarChar).Value = vobjPapdisFilters.strSchemeReference;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Pay-period membership for one company, frequency, pay period and beneficiary. No pension
        /// fund or scheme reference is sent, so the procedure sees every pension fund for that
        /// beneficiary.
        /// </summary>
        public bool SelectPapdisPayPeriodMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisPayPeriodMembership";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Pay-period membership limited to rows not submitted through the API. It adds the pension
        /// fund key to the four values the plain membership load sends.
        /// </summary>
        public bool SelectPapdisPayPeriodMembershipNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisPayPeriodMembershipNotSubmittedThroughAPI";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                cmd.Parameters.Add("@lngPKPensionFund", SqlDbType.Int).Value = vobjPapdisFilters.intPKPensionFund;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Pay-period contributions for one company, frequency, pay period and beneficiary, with no
        /// pension fund key. Rows go into the shared Papdis view table.
        /// </summary>
        public bool SelectPapdisPayPeriodContributions(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisPayPeriodContributions";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Pay-period contributions not submitted through the API. The procedure takes a start and
        /// end pay period, but this method supplies a single period for both.
        /// </summary>
        public bool SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPapdisPayPeriodContributionsNotSubmittedThroughAPI";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                // Start and end both come from intPayWM, so the range covers one pay period.
                // Example: intPayWM 7 sends 7 as start and 7 as end.
                cmd.Parameters.Add("@lngPayWMStart", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPayWMEnd", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPapdis.Load(cmd.ExecuteReader());
                    if (rdtPapdis.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Runs spxUpdatePensionSyncContributionSubmissionSuccess for one company, pay frequency,
        /// pay period and beneficiary. The result is false when the server reports 0 affected rows,
        /// and any other count, including -1, gives true.
        /// </summary>
        public bool UpdatePensionSyncPayPeriodContributionsSuccess(clsPapdisFilters vobjPapdisFilters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                int intAffectedRows = 0;
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxUpdatePensionSyncContributionSubmissionSuccess";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjPapdisFilters.intPKCompany;
                cmd.Parameters.Add("@lngPKLUPayFrequency", SqlDbType.Int).Value = vobjPapdisFilters.intPKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vobjPapdisFilters.intPayWM;
                cmd.Parameters.Add("@lngPKBeneficiary", SqlDbType.Int).Value = vobjPapdisFilters.intPKBeneficiary;
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // Affected Rows:
                    intAffectedRows = cmd.ExecuteNonQuery();
                    // A zero here means the procedure reported changing nothing. It is returned as
                    // false, so callers must check the result to notice nothing was marked.
                    if (intAffectedRows == 0)
                    {
                        // Set the error status
                        blnReturn = false;
                    }
                }
                finally
                {
                    // Close connection
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the company pension sync scopes that spxSelectCompanyPensionSyncScopeWhereRequired
        /// returns, with no parameters. The result is false when there are none.
        /// </summary>
        public bool SelectCompanyPensionSyncScopeWhereRequired(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectCompanyPensionSyncScopeWhereRequired";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyPensionSyncScope.Load(cmd.ExecuteReader());
                    if (rdtCompanyPensionSyncScope.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads every sync scope through spxSelectAllPensionSyncScopes into the same table type as
        /// the where-required load, so callers can handle both results with one type.
        /// </summary>
        public bool SelectAllPensionSyncScopes(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllPensionSyncScopes";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyPensionSyncScope.Load(cmd.ExecuteReader());
                    if (rdtCompanyPensionSyncScope.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAllAutoEnrolmentLettersWhereRequiredBySection(int lngFKSection, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllAutoEnrolmentLettersWhereRequiredAndNotSentBySection";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = lngFKSection;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetters.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Sends vstrEmployeePKs whole, as one NVarChar value, to
        /// spxSelectAutoEnrolmentLetterByEmployee. This method does not split or check it. It runs
        /// the same procedure as SelectAutoEnrolmentLetterByEmployee, but loads into the plural
        /// letters view table.
        /// </summary>
        public bool SelectAllAutoEnrolmentLettersWhereRequired(string vstrEmployeePKs, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentLetterByEmployee";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetters.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads enrol-worker rows for one company and pay frequency between vdtmPRPStart and
        /// vdtmPRPEnd, into the NEST enrol workers view table. The result is false when the table
        /// is empty afterwards.
        /// </summary>
        public bool SelectNESTEnrolWorkersByCompany(int vlngFKCompany, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNESTEnrolWorkersByCompany";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // Both dates are SqlDbType.DateTime. DateTime.MinValue is below the range that
                // type accepts, so an unset DateTime makes the call throw. Stored values are
                // rounded to increments of .000, .003 or .007 seconds.
                cmd.Parameters.Add("@dtmStartPRP", SqlDbType.DateTime).Value = vdtmPRPStart;
                cmd.Parameters.Add("@dtmEndPRP", SqlDbType.DateTime).Value = vdtmPRPEnd;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtNESTEnrolWorkers.Load(cmd.ExecuteReader());
                    if (rdtNESTEnrolWorkers.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectNESTEnrolWorkerByEmployee(int vlngFKEmployee, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNESTEnrolWorkerByEmployee";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                cmd.Parameters.Add("@dtmStartPRP", SqlDbType.DateTime).Value = vdtmPRPStart;
                cmd.Parameters.Add("@dtmEndPRP", SqlDbType.DateTime).Value = vdtmPRPEnd;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtNESTEnrolWorkers.Load(cmd.ExecuteReader());
                    if (rdtNESTEnrolWorkers.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads contributions for one company, pay frequency, payment source and tax period into
        /// the typed result table of spxSelectNESTContributions. The result is false when none come
        /// back.
        /// </summary>
        public bool SelectNESTContributions(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, int vlngTaxWM, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNESTContributions";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                cmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vlngFKPaymentSource;
                // The tax period is a plain Int period number, whereas the ceased-contributions
                // load below uses a date window.
                cmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vlngTaxWM;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtNESTContributions.Load(cmd.ExecuteReader());
                    if (rdtNESTContributions.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads ceased contributions for a company, frequency and payment source between the two
        /// dates. It shares its table type with SelectNESTContributions, so the two results can be
        /// handled together.
        /// </summary>
        public bool SelectNESTContributionsCeased(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNESTContributionsCeased";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                cmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vlngFKPaymentSource;
                cmd.Parameters.Add("@dtmStartPRP", SqlDbType.DateTime).Value = vdtmPRPStart;
                cmd.Parameters.Add("@dtmEndPRP", SqlDbType.DateTime).Value = vdtmPRPEnd;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtNESTContributions.Load(cmd.ExecuteReader());
                    if (rdtNESTContributions.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses among four post-staging summary procedures from vobjFilters.enmCompanyAEStatus:
        /// All, SubmissionsDue, LettersDue and SyncsDue. No parameters are bound, so the filter
        /// object contributes only its status.
        /// </summary>
        public bool SelectAEPostStagingSummaryBySection(clsDALPensionFundFilters vobjFilters, ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingSummaryDataTable)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (vobjFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.All)
                {
                    strSQL = "spxSelectAEPostStagingSummaryFilterBySection";
                }
                else if (vobjFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.SubmissionsDue)
                {
                    strSQL = "spxSelectAEPostStagingSummaryFilterBySectionAndSubmissionsDue";
                }
                else if (vobjFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.LettersDue)
                {
                    // LettersDue maps to the procedure named CommsDue.
                    strSQL = "spxSelectAEPostStagingSummaryFilterBySectionAndCommsDue";
                }
                else if (vobjFilters.enmCompanyAEStatus == GalneRen.Pensions.Enums.CompanyAEStatus.SyncsDue)
                {
                    strSQL = "spxSelectAEPostStagingSummaryFilterBySectionAndSyncsDue";
                }
                // If the status matched none of All, SubmissionsDue, LettersDue or SyncsDue, strSQL
                // is still empty and ExecuteReader throws. This is a different subset of the same
                // enum from the one SelectCompanyAutoEnrolmentStatusRows accepts.
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtAEPostStagingSummaryDataTable.Load(cmd.ExecuteReader());
                    if (rdtAEPostStagingSummaryDataTable.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads auto-enrolment workers and their contributions for one company and submission
        /// status, into the workers-and-contributions view table.
        /// </summary>
        public bool SelectAEWorkersAndContributionsByCompanyAndSubmissionStatus(int vlngCompany, int vlngSubmissionStatus, ref dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable rdtAEWorkersAndContributions)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAEWorkersAndContributionsByCompanyAndSubmissionStatus";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@intPKCompany", SqlDbType.Int).Value = vlngCompany;
                cmd.Parameters.Add("@enmSubmissionStatus", SqlDbType.Int).Value = vlngSubmissionStatus;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtAEWorkersAndContributions.Load(cmd.ExecuteReader());
                    if (rdtAEWorkersAndContributions.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Wrapper that sends spxSelectPensionFundByCompanyForPensionSync and the company key to
        /// SelectPensionFundByCompany.
        /// </summary>
        public bool SelectPensionFundByCompanyForPensionSync(int vlngPKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByCompany("spxSelectPensionFundByCompanyForPensionSync", vlngPKCompany, ref rdtPensionFund);
        }

        /// <summary>
        /// Wrapper that sends spxSelectPensionFundsAEForCompany and the company key to
        /// SelectPensionFundByCompany.
        /// </summary>
        public bool SelectPensionFundsAEForCompany(int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            return SelectPensionFundByCompany("spxSelectPensionFundsAEForCompany", vlngFKCompany, ref rdtPensionFund);
        }

        private bool SelectPensionFundByCompany(string vstrProcedure, int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPensionFund.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads every auto-enrolment letter for one company through
        /// spxSelectAllAutoEnrolmentLettersByCompany into the singular letter view table.
        /// </summary>
        public bool SelectAutoEnrolmentLettersByCompany(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllAutoEnrolmentLettersByCompany";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (rdtAutoEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAllAutoEnrolmentLettersAndInsertsByEmployee(int vlngPKEmployee, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllAutoEnrolmentLettersAndInsertsByEmployee";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKEmployee", SqlDbType.Int).Value = vlngPKEmployee;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
                    if (rdtAutoEnrolmentLetters.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Wrapper that sends spxSelectAllAutoEnrolmentInsertsByCompany and the company key to
        /// SelectAutoEnrolmentInsertsForCompany.
        /// </summary>
        public bool SelectAutoEnrolmentInsertsByCompany(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            return SelectAutoEnrolmentInsertsForCompany("spxSelectAllAutoEnrolmentInsertsByCompany", vlngPKCompany, ref rdtAutoEnrolmentInsert);
        }

        /// <summary>
        /// Wrapper that sends spxSelectAutoEnrolmentInsertByCompanyWhereRequired and the company
        /// key to SelectAutoEnrolmentInsertsForCompany.
        /// </summary>
        public bool SelectAutoEnrolmentInsertsByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            return SelectAutoEnrolmentInsertsForCompany("spxSelectAutoEnrolmentInsertByCompanyWhereRequired", vlngPKCompany, ref rdtAutoEnrolmentInsert);
        }

        private bool SelectAutoEnrolmentInsertsForCompany(string vstrProcedure, int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
                    if (rdtAutoEnrolmentInsert.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectNonEnrolmentLettersByCompany(int vlngPKCompany, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllNonAutoEnrolmentLettersByCompany";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtNonEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtNonEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads auto-enrolment letters for the employees named in vstrEmployeePKs, sent whole as
        /// NVarChar. It uses the same procedure as the string overload of
        /// SelectAllAutoEnrolmentLettersWhereRequired, but loads into the singular letter view
        /// table.
        /// </summary>
        public bool SelectAutoEnrolmentLetterByEmployee(string vstrEmployeePKs, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentLetterByEmployee";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Parameterless overload: runs spxSelectAllAutoEnrolmentLettersWhereRequiredAndNotSent
        /// across all companies into the plural letters view table.
        /// </summary>
        public bool SelectAllAutoEnrolmentLettersWhereRequired(ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllAutoEnrolmentLettersWhereRequiredAndNotSent";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetters.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAllAutoEnrolmentLettersWhereRequiredByCompanies(string strPKCompanies, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (strPKCompanies.Contains(","))
                {
                    strSQL = "spxSelectAllAutoEnrolmentLettersWhereRequiredAndNotSentByCompany";
                    cmd.Parameters.Add("@strPKCompanies", SqlDbType.NVarChar).Value = strPKCompanies;
                }
                else
                {
                    strSQL = "spxSelectAllAutoEnrolmentLettersWhereRequiredBySingleCompany";
                    // Convert.ToInt32 throws FormatException for an empty or non-numeric string
                    // and OverflowException for a value outside the Int32 range. Either way it
                    // happens before Open, and the outer catch rethrows it.
                    cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = Convert.ToInt32(strPKCompanies);
                }
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetters.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod(int vlngPKCompany, int vlngFKLUPayFrequency, int vlngTaxWM, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllAutoEnrolmentLettersWhereRequiredAndNotSentByCompanyAndPeriod";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@intPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // vlngTaxWM is bound under the name @lngPayWM, so the value the caller supplies as
                // a tax period is what the procedure receives as its pay period.
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngTaxWM;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetters.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetters.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAutoEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentLetterByAutoEnrolHistory";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAutoEnrolmentLetterByAutoEnrolHistoryPKs(string vstrAutoEnrolHistoryPKs, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentLetterByAutoEnrolHistoryPKs";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@strPKAutoEnrolHistory", SqlDbType.NVarChar).Value = vstrAutoEnrolHistoryPKs;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAutoEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentLetterLinkedToAEActivity";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the company's auto-enrolment letters from
        /// spxSelectAutoEnrolmentLetterByCompanyWhereRequired into the singular letter view table.
        /// </summary>
        public bool SelectAutoEnrolmentLettersByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentLetterByCompanyWhereRequired";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads auto-enrolment inserts for the employees in vstrEmployeePKs, sent whole as one
        /// NVarChar value.
        /// </summary>
        public bool SelectAutoEnrolmentInsertByEmployee(string vstrEmployeePKs, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentInsertByEmployee";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentInsert.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectAutoEnrolmentInsertByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentInsertByAutoEnrolHistory";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentInsert.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads inserts for one company, pay period and frequency through
        /// spxSelectAutoEnrolmentInsertLinkedToAEActivity. It takes the same three inputs as the
        /// letter version above.
        /// </summary>
        public bool SelectAutoEnrolmentInsertsByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAutoEnrolmentInsertLinkedToAEActivity";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtAutoEnrolmentInsert.Load(cmd.ExecuteReader());
                    if (dtAutoEnrolmentInsert.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads non-enrolment letters for the employees in vstrEmployeePKs, sent whole as
        /// NVarChar.
        /// </summary>
        public bool SelectNonEnrolmentLetterByEmployee(string vstrEmployeePKs, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNonAutoEnrolmentLetterByEmployee";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtNonEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtNonEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectNonEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNonAutoEnrolmentLetterByAutoEnrolHistory";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtNonEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtNonEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads non-enrolment letters for one company, pay period and frequency through
        /// spxSelectNonAutoEnrolmentLetterLinkedToAEActivity.
        /// </summary>
        public bool SelectNonEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectNonAutoEnrolmentLetterLinkedToAEActivity";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtNonEnrolmentLetter.Load(cmd.ExecuteReader());
                    if (dtNonEnrolmentLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads postponement letters for the employees in vstrEmployeePKs, sent whole as NVarChar,
        /// into the postponement letter view table.
        /// </summary>
        public bool SelectPostponementLetterByEmployee(string vstrEmployeePKs, ref dstxPostponementLetter.vwPostponementLetterDataTable dtPostponementLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPostponementLetterByEmployee";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@strEmployeePKs", SqlDbType.NVarChar).Value = vstrEmployeePKs;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtPostponementLetter.Load(cmd.ExecuteReader());
                    if (dtPostponementLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectPostponementLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxPostponementLetter.vwPostponementLetterDataTable dtPostponementLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPostponementLetterByAutoEnrolHistory";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPKAutoEnrolHistory", SqlDbType.Int).Value = vlngPKAutoEnrolHistory;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtPostponementLetter.Load(cmd.ExecuteReader());
                    if (dtPostponementLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads postponement letters for one company, pay period and frequency through
        /// spxSelectPostponementLetterLinkedToAEActivity. The result is false when the table is
        /// empty afterwards.
        /// </summary>
        public bool SelectPostponementLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxPostponementLetter.vwPostponementLetterDataTable dtPostponementtLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPostponementLetterLinkedToAEActivity";
                cmd.CommandText = strSQL;
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    dtPostponementtLetter.Load(cmd.ExecuteReader());
                    if (dtPostponementtLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Wrapper that runs spxSelectPensionExportAllEmployeesByPensionFund through
        /// SelectPensionExportByPensionFund, keyed by pension fund, pay frequency and pay period.
        /// </summary>
        public bool SelectPensionExportAllEmployeesByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByPensionFund("spxSelectPensionExportAllEmployeesByPensionFund", vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
        }

        /// <summary>
        /// Wrapper that runs spxSelectPensionExportAllEmployeesByBeneficiaryTypeAndCompany through
        /// the beneficiary-type-and-company export helper.
        /// </summary>
        public bool SelectPensionExportAllEmployeesByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByBeneficiaryTypeAndCompany("spxSelectPensionExportAllEmployeesByBeneficiaryTypeAndCompany", vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
        }

        /// <summary>
        /// Wrapper for the all-contributions export keyed by pension fund. It uses the same helper
        /// and inputs as the all-employees export.
        /// </summary>
        public bool SelectPensionExportAllContributionsByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByPensionFund("spxSelectPensionExportAllContributionsByPensionFund", vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
        }

        /// <summary>
        /// Wrapper for the all-contributions export keyed by beneficiary type and company, through
        /// the same helper as the all-employees version.
        /// </summary>
        public bool SelectPensionExportAllContributionsByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByBeneficiaryTypeAndCompany("spxSelectPensionExportAllContributionsByBeneficiaryTypeAndCompany", vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
        }

        private bool SelectPensionExportByPensionFund(string vstrProcedure, int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vlngFKPensionFund;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionExport.Load(cmd.ExecuteReader());
                    if (rdtPensionExport.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        private bool SelectPensionExportByBeneficiaryTypeAndCompany(string vstrProcedure, int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKBeneficiaryType", SqlDbType.Int).Value = vlngPKBeneficiaryType;
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                cmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vlngPayWM;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionExport.Load(cmd.ExecuteReader());
                    if (rdtPensionExport.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Wrapper for the new-members export keyed by pension fund over a start and end date
        /// window, through SelectPensionExportByPensionFundAndPeriod.
        /// </summary>
        public bool SelectPensionExportAllNewMembersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByPensionFundAndPeriod("spxSelectPensionExportAllNewMembersByPensionFund", vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
        }

        /// <summary>
        /// Wrapper for the new-members export keyed by beneficiary type and company over the date
        /// window. It calls the procedure
        /// spxSelectPensionExportAllNewMembersByBeneficiaryTypeAndCompany.
        /// </summary>
        public bool SelectPensionExportAllNewMembersByPensionFundByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByBeneficiaryTypeAndCompanyAndPeriod("spxSelectPensionExportAllNewMembersByBeneficiaryTypeAndCompany", vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
        }

        /// <summary>
        /// Wrapper for the joiners export keyed by pension fund over the date window.
        /// </summary>
        public bool SelectPensionExportJoinersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByPensionFundAndPeriod("spxSelectPensionExportJoinersByPensionFund", vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
        }

        /// <summary>
        /// Wrapper for the joiners export keyed by beneficiary type and company over the date
        /// window.
        /// </summary>
        public bool SelectPensionExportJoinersByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            return SelectPensionExportByBeneficiaryTypeAndCompanyAndPeriod("spxSelectPensionExportJoinersByBeneficiaryTypeAndCompany", vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
        }

        private bool SelectPensionExportByPensionFundAndPeriod(string vstrProcedure, int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vlngFKPensionFund;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                // SqlDbType.DateTime has the same range limit and rounding noted for the
                // enrol-worker loads. An unset DateTime throws when the command runs.
                cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = dtmPRPStart;
                cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = dtmPRPEnd;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionExport.Load(cmd.ExecuteReader());
                    if (rdtPensionExport.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Shared body for the date-window exports keyed by beneficiary type and company. It
        /// combines the two keys with the frequency and the start and end dates.
        /// </summary>
        private bool SelectPensionExportByBeneficiaryTypeAndCompanyAndPeriod(string vstrProcedure, int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = vstrProcedure;
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKBeneficiaryType", SqlDbType.Int).Value = vlngPKBeneficiaryType;
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
                cmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = dtmPRPStart;
                cmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = dtmPRPEnd;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionExport.Load(cmd.ExecuteReader());
                    if (rdtPensionExport.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads every postponement letter for one company through
        /// spxSelectAllPostponementLettersByCompany. The result is false when none come back.
        /// </summary>
        public bool SelectPostponementLettersByCompany(int vlngPKCompany, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectAllPostponementLettersByCompany";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPostponementLetter.Load(cmd.ExecuteReader());
                    if (rdtPostponementLetter.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectDeclarationOfComplianceByCompany(int vintPKCompany, bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectDeclarationOfComplianceByCompanyNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectDeclarationOfComplianceByCompany";
                }
                // Set the SQL Parameter
                cmd.Parameters.Add("@intPKCompany", SqlDbType.Int).Value = vintPKCompany;
                // The parameter is added before CommandText is set. The order does not matter,
                // because the name is only resolved when the command runs.
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtDeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtDeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectDeclarationOfComplianceByCompanyPKs(string vstrCompanyPKs, bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectDeclarationOfComplianceByCompanyPKsNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectDeclarationOfComplianceByCompanyPKs";
                }
                // Set the SQL Parameter
                cmd.Parameters.Add("@strPKCompany", SqlDbType.NVarChar).Value = vstrCompanyPKs;
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtDeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtDeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectDeclarationOfComplianceBySection(int vintFKSection, bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectDeclarationOfComplianceBySectionNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectDeclarationOfComplianceBySection";
                }
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtDeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtDeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Declarations for all companies, with no parameter bound. blnNotSubmittedOnly alone
        /// decides which of the two procedures runs.
        /// </summary>
        public bool SelectDeclarationOfComplianceAllCompanies(bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectDeclarationOfComplianceAllCompaniesNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectDeclarationOfComplianceAllCompanies";
                }
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtDeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtDeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectRedeclarationOfComplianceByCompany(int vintPKCompany, bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectRedeclarationOfComplianceByCompanyNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectRedeclarationOfComplianceByCompany";
                }
                // Set the SQL Parameter
                cmd.Parameters.Add("@intPKCompany", SqlDbType.Int).Value = vintPKCompany;
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtRedeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtRedeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectRedeclarationOfComplianceByCompanyPKs(string vstrCompanyPKs, bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectRedeclarationOfComplianceByCompanyPKsNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectRedeclarationOfComplianceByCompanyPKs";
                }
                // Set the SQL Parameter
                cmd.Parameters.Add("@strPKCompany", SqlDbType.NVarChar).Value = vstrCompanyPKs;
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtRedeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtRedeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectRedeclarationOfComplianceBySection(int vintFKSection, bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectRedeclarationOfComplianceBySectionNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectRedeclarationOfComplianceBySection";
                }
                // Set the SQL Parameter
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtRedeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtRedeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Redeclarations for all companies, with no parameter bound. The bool alone chooses
        /// between the two procedures.
        /// </summary>
        public bool SelectRedeclarationOfComplianceAllCompanies(bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                if (blnNotSubmittedOnly)
                {
                    strSQL = "spxSelectRedeclarationOfComplianceAllCompaniesNotSubmitted";
                }
                else
                {
                    strSQL = "spxSelectRedeclarationOfComplianceAllCompanies";
                }
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtRedeclarationOfCompliance.Load(cmd.ExecuteReader());
                    if (rdtRedeclarationOfCompliance.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Unlike its neighbours, this method is named after the procedure it runs. It loads every
        /// pension provider API submission with no parameters.
        /// </summary>
        public bool spxSelectPensionProviderAPISubmissions(ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionProviderAPISubmissions";
                cmd.CommandText = strSQL;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionProviderAPISubmission.Load(cmd.ExecuteReader());
                    if (rdtPensionProviderAPISubmission.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool spxSelectPensionProviderAPISubmissionByTransactionId(int intTransactionId, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionProviderAPISubmissionByTransactionId";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@lngPKTransaction", SqlDbType.Int).Value = intTransactionId;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionProviderAPISubmission.Load(cmd.ExecuteReader());
                    if (rdtPensionProviderAPISubmission.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool spxSelectPensionProviderAPISubmissionByJobId(string strJobId, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionProviderAPISubmissionByJobId";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strJobId", SqlDbType.NVarChar).Value = strJobId;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionProviderAPISubmission.Load(cmd.ExecuteReader());
                    if (rdtPensionProviderAPISubmission.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool SelectPensionFundAndLastPaidPeriodBySchemeRef(string vstrSchemeRef, ref dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable rdtPensionFundAndLastPaidPeriod)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnReturn = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Specify the name of the SQL procedure
                strSQL = "spxSelectPensionFundAndLastPayPeriodBySchemeRef";
                cmd.CommandText = strSQL;
                // Set the parameters
                cmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vstrSchemeRef;
                // Open connection, execute the query and populate the dataset
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPensionFundAndLastPaidPeriod.Load(cmd.ExecuteReader());
                    if (rdtPensionFundAndLastPaidPeriod.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSql)
            {
                blnReturn = false;
                throw exSql;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Parameterless constructor that sets nothing, so objDALPensionFundFilters starts null and
        /// every data method works without further setup.
        /// </summary>
        public clsDALPensionFund()
        {
        }
    }
}
