/*
 * Reads and writes company price list records through stored procedures, one procedure call per
 * method. The methods without connection or transaction arguments get a connection string from
 * clsConnection, open their own SqlConnection, run one command and close it in a finally block.
 * The InsertRow and UpdateRow overloads that take a SqlConnection and SqlTransaction run on the
 * caller's open connection and leave opening, committing and closing to the caller. Reads load
 * rows into a caller-supplied typed table and report false when it ends up empty, deletes and
 * updates report false when no row was affected, and inserts hand back the new key. Database and
 * other errors are rethrown rather than turned into a false result.
 */
namespace DORVAVO
{
    using System;
    using DORVAVO.Datasets.Standard;
    using System.Data;
    using System.Data.SqlClient;

    /// <summary>
    /// The class holds no fields, so calls on one instance share nothing; each method repeats the
    /// connection string lookup for itself.
    /// </summary>
    public class clsDALCompanyPriceList
    {
        #region Public functions

        /// <summary>
        /// Selects the company price list records by the FK for a company and the price list frequency
        /// </summary>
        /// <param name="vlngFKCompany">The foreign key for a company</param>
        /// <param name="vlngenmFrequency">The enmFrequency </param>
        /// <param name="rdtCompanyPriceList">Data table to be populated and returned</param>
        public bool SelectCompanyPriceListByFKCompanyAndFrequency(int vlngFKCompany , int vlngenmFrequency , ref dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            // The result starts true and is then replaced by the connection string lookup, so a
            // true return needs both that lookup to report success and at least one row to be
            // loaded.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                // The connection string comes back through the ref argument; the bool result only
                // feeds the return value, and the connection is built and opened either way.
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                // With CommandType.StoredProcedure the CommandText is the procedure name alone,
                // and parameters are matched to the procedure by their names, not by the order in
                // which they are added.
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyPriceListByCompanyAndFrequency";
                cmm.CommandText = strSQL;


                //Add parameters
                cmm.Parameters.Add("@lngFKCompany" , SqlDbType.Int).Value = vlngFKCompany;
                cmm.Parameters.Add("@lngenmPriceListFrequency" , SqlDbType.Int).Value = vlngenmFrequency;
                //Connect
                cmm.Connection = cnn;
                // Open sits before the inner try so the finally only closes a connection that
                // actually opened; if Open throws, the outer catch rethrows that exception.
                cnn.Open();
                try
                {
                    // DataTable.Load merges the result into any rows already in the table, so the
                    // count test below sees old rows too: a table passed in with 2 rows and a
                    // query that returns none still gives a count of 2 and a true result.
                    rdtCompanyPriceList.Load(cmm.ExecuteReader());

                    if (rdtCompanyPriceList.Rows.Count == 0)
                    {
                        // False here means only that no matching row was loaded; callers can tell
                        // this apart from a failure because failures arrive as exceptions.
                        blnSuccess = false;
                    }
                }
                finally
                {
                    // Closing in finally releases the connection whether the read succeeded or
                    // threw.
                    cnn.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                // Both catch blocks rethrow, so a caller sees either an exception or the
                // true/false row outcome, never false for a database error.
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
        /// Selects one CompanyPriceList record by PK and returns it in a table
        /// </summary>
        /// <param name="vintPK">PK of the CompanyPriceList to select</param>
        /// <param name="rdtCompanyPriceList">DataTable object that is to be populated and returned</param>
        public bool SelectRow(int vintPK , ref dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            // Same contract as the company and frequency lookup, keyed on the primary key alone:
            // true needs the connection string lookup to succeed and at least one row to come
            // back.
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
                strSQL = "spSelect1CompanyPriceList";
                cmm.CommandText = strSQL;
                // The key goes to @lngPK as an Int; a key with no record gives an empty result and
                // a false return rather than an exception.
                cmm.Parameters.Add("@lngPK" , SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyPriceList.Load(cmm.ExecuteReader());

                    // A table passed in that already holds rows makes this test pass even when the
                    // key matched nothing, so a caller that relies on the false result should hand
                    // in an empty table.
                    if (rdtCompanyPriceList.Rows.Count == 0)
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
        /// Selects all rows from CompanyPriceList
        /// </summary>
        /// <param name="rdtCompanyPriceList">DataTable that is to be populated and returned</param>
        public bool SelectRows(ref dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            // No parameters are sent; everything the select-all procedure returns is loaded, and
            // false only means that the procedure returned no rows into an empty table.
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
                strSQL = "spSelectAllCompanyPriceList";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    // Load reads the whole result before returning, and the connection stays open
                    // for that time until the finally block closes it.
                    rdtCompanyPriceList.Load(cmm.ExecuteReader());

                    if (rdtCompanyPriceList.Rows.Count == 0)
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
        /// Deletes all records in CompanyPriceList at the given PK
        /// </summary>
        /// <param name="vintPK">PK of the CompanyPriceList to delete</param>
        public bool DeleteRow(int vintPK)
        {
            // True needs the connection string lookup to succeed and the delete to report at least
            // one affected row.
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
                strSQL = "spDelete1CompanyPriceList";
                cmm.CommandText = strSQL;
                // The primary key is the only value sent to the delete procedure.
                cmm.Parameters.Add("@lngPK" , SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    // ExecuteNonQuery returns the affected-row count the server reports; if the
                    // procedure turns counts off with SET NOCOUNT ON it returns -1 instead.
                    intRecordsAffected = cmm.ExecuteNonQuery();

                    // Only exactly zero counts as failure: deleting one row gives 1 and true, a
                    // key with no record gives 0 and false, and a suppressed count of -1 is
                    // treated as success.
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
        /// Deletes all records in CompanyPriceList
        /// </summary>
        public bool DeleteRows()
        {
            // Runs the delete-all procedure with no parameters, and its result follows the same
            // affected-row rule as DeleteRow.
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
                strSQL = "spDeleteAllCompanyPriceList";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    intRecordsAffected = cmm.ExecuteNonQuery();

                    // Running this when there is nothing to delete yields 0 affected rows and a
                    // false result, so false does not by itself mean an error.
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
        /// Inserts a single record into CompanyPriceList
        /// </summary>
        /// <param name="vdrCompanyPriceList">CompanyPriceListRow object containing data to be inserted</param>
        /// <param name="rintPKRowJustInserted">The record's new primary key</param>
        public bool InsertRow(dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList , ref int rintPKRowJustInserted)
        {
            // There is no affected-row check in this method, so a normal return passes back the
            // connection string lookup result.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            // The helper is given the command by ref together with the row and the operation, and
            // adds the procedure's parameters to the command.
            clsDALCompanyPriceListParameter objDALCompanyPriceListParameter = new clsDALCompanyPriceListParameter();
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyPriceList";
                cmm.CommandText = strSQL;
                // This call is the only place the row's values reach the command, so it has to run
                // before ExecuteScalar.
                objDALCompanyPriceListParameter.SetParameter(ref cmm , vdrCompanyPriceList , clsEnum.enmSQLOperation.Insert);
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    // ExecuteScalar returns the first column of the first row; the unboxing cast
                    // needs that value to be a boxed int, so a null result or another numeric type
                    // such as decimal throws instead of returning a key.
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
        /// Runs inside a caller's transaction: rcnn must already be open and rtrn must belong to
        /// it, and the method neither opens, commits, rolls back nor closes either of them.
        /// </summary>
        public bool InsertRow(dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList , ref int rintPKRowJustInserted , ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            clsDALCompanyPriceListParameter objDALCompanyPriceListParameter = new clsDALCompanyPriceListParameter();
            try
            {
                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyPriceList";
                cmm.CommandText = strSQL;
                objDALCompanyPriceListParameter.SetParameter(ref cmm , vdrCompanyPriceList , clsEnum.enmSQLOperation.Insert);
                cmm.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command's Transaction is set to that transaction, so this
                // assignment is needed for the call to run.
                cmm.Transaction = rtrn;
                // The new key is read inside the transaction, so it refers to a row that remains
                // only if the caller later commits.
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

            // This overload has no connection string lookup or row check, so it returns true
            // whenever it returns at all; any failure surfaces as an exception.
            return blnSuccess;

        }

        /// <summary>
        /// Updates a single row in CompanyPriceList
        /// </summary>
        /// <param name="vdrCompanyPriceList">CompanyPriceList record object containing the record to be updated</param>
        public bool UpdateRow(dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList)
        {
            // True needs the connection string lookup to succeed and the update to affect at least
            // one row.
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRecordsAffected = 0;
            clsDALCompanyPriceListParameter objDALCompanyPriceListParameter = new clsDALCompanyPriceListParameter();
            try
            {
                //Create connection
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyPriceList";
                cmm.CommandText = strSQL;
                // Update mode goes to the same parameter helper the inserts use, so both
                // operations take their values from the same row type.
                objDALCompanyPriceListParameter.SetParameter(ref cmm , vdrCompanyPriceList , clsEnum.enmSQLOperation.Update);
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    intRecordsAffected = cmm.ExecuteNonQuery();
                    // Zero affected rows, for example when the row sent matches no stored record,
                    // returns false rather than throwing; a count of -1 from suppressed counts
                    // passes.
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
        /// Transactional twin of UpdateRow: the caller owns the open connection and the
        /// transaction, and false here comes only from a zero affected-row count.
        /// </summary>
        public bool UpdateRow(dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList , ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intRecordsAffected = 0;
            clsDALCompanyPriceListParameter objDALCompanyPriceListParameter = new clsDALCompanyPriceListParameter();
            try
            {

                //Build Command
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyPriceList";
                cmm.CommandText = strSQL;
                objDALCompanyPriceListParameter.SetParameter(ref cmm , vdrCompanyPriceList , clsEnum.enmSQLOperation.Update);
                cmm.Connection = rcnn;
                // Setting the transaction ties this update to the caller's unit of work, so it
                // commits or rolls back together with the other commands run on rtrn.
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
        /// <param name="rdtCompanyPriceList">DataTable object to be populated and returned</param>
        public bool SelectByFK(int vintFK , ref dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            // The foreign key goes to a by-company select procedure; results follow the same merge
            // and empty-table rules as the other reads.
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
                strSQL = "spSelectByFKForCompanyPriceListByCompany";
                cmm.CommandText = strSQL;
                // @lngFK is the only parameter; unlike the company and frequency lookup, no
                // frequency value narrows the result.
                cmm.Parameters.Add("@lngFK" , SqlDbType.Int).Value = vintFK;
                cmm.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtCompanyPriceList.Load(cmm.ExecuteReader());

                    if (rdtCompanyPriceList.Rows.Count == 0)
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
            // True needs at least one affected row, so deleting by a company key that has no price
            // list records returns false.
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
                strSQL = "spDeleteByFKForCompanyPriceListByCompany";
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
