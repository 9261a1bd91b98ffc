/*
 * Reads and writes CompanyRegularCharge rows through SQL Server stored procedures, one procedure
 * per operation. Most methods fetch a connection string from clsConnection, open a connection of
 * their own, run one command and report success as a bool: false when the command found or
 * affected no rows. The insert and update overloads that take a connection and a transaction
 * instead run on the caller's open connection inside the caller's transaction, so several writes
 * can commit or roll back together. Insert and update get their parameters from
 * clsDALCompanyRegularChargeParameter.SetParameter, told which operation is being built. Any
 * exception is passed on to the caller after the local result is set to false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

using dstGenericCM = DORVAVO.Datasets.Standard.dstCompanyRegularCharge;

/*'===============================================================================
' Description: Class module for database access methos for table
'   CompanyRegularCharge.
'===========================================================================*/

namespace DORVAVO
{


    /// <summary>
    /// Data Access Methods for Company Regular Charges.
    /// </summary>
    public class clsDALCompanyRegularCharge
    {

        /// <summary>
        /// This routine selects all columns of the requested primary key by calling the
        /// stored procedure  spSelect1CompanyRegularCharge.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            // The result starts true and can only be lowered afterwards: first by the
            // connection-string lookup, then by an empty result.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection ocn = new clsConnection();
                // The lookup's bool becomes the method's result, but a false here does not stop
                // the query. The select still runs, and that false is what gets returned even when
                // rows are loaded.
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1CompanyRegularCharge";
                cmd.CommandText = strSQL;
                // The parameter name must match the one the stored procedure declares, or the call
                // fails with a SqlException.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load adds the reader's rows to the caller's table. Rows already in it are kept,
                // or merged when a primary key matches. The reader is consumed in full here before
                // the connection is closed.
                rdtCompanyRegularCharge.Load(cmd.ExecuteReader());
                // The test counts every row in the table, not only those just loaded. For example,
                // a table already holding 3 rows still reports true when the key has no match.
                if ((rdtCompanyRegularCharge.Rows.Count == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                // The false assigned here is never returned, because the exception is rethrown.
                // Callers see failure as an exception and a missing row as a false return.
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// This routine selects all columns for all rows by calling the
        /// stored procedure  spSelectAllCompanyRegularCharge.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            // Same pattern as SelectRow, without a key parameter, so the caller's table receives
            // every row the procedure returns.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllCompanyRegularCharge";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompanyRegularCharge.Load(cmd.ExecuteReader());
                // An empty table in the database gives false, just as a missing row does in
                // SelectRow. False here does not mean an error.
                if ((rdtCompanyRegularCharge.Rows.Count == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                // Rethrown, so the caller must handle database errors separately from the false
                // that means no rows.
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }


        /// <summary>
        /// This routine deletes the requested Primary key row by calling the
        /// stored procedure  spDelete1CompanyRegularCharge.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            // Holds the affected-row count from ExecuteNonQuery, which decides the result.
            int intRowCount = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1CompanyRegularCharge";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the rows affected. If the procedure suppresses row
                // counts it returns -1, which is not zero and so counts as success.
                intRowCount = cmd.ExecuteNonQuery();
                // Zero means no row had this key, so a repeat delete of the same key returns
                // false.
                if ((intRowCount == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// This routine deletes all rows by calling the stored procedure  
        ///   spDeleteAllCompanyRegularCharge.
        /// </summary>
        public bool DeleteRows()
        {
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            // Row count used only to tell an empty table from a successful delete.
            int intRowCount = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllCompanyRegularCharge";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                // Every row is removed by the procedure in one call, with no key to limit it.
                intRowCount = cmd.ExecuteNonQuery();
                // Deleting from an already empty table returns false even though the call
                // succeeded.
                if ((intRowCount == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// This routine inserts a row by calling the stored procedure  spInsertCompanyRegularCharge.
        /// </summary>
        public bool InsertRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref int rintPKRowJustInserted)
        {
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            // Builds the command parameters from the typed row, so column-to-parameter mapping
            // lives in one place shared with UpdateRow.
            clsDALCompanyRegularChargeParameter setParam = new clsDALCompanyRegularChargeParameter();
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyRegularCharge";
                cmd.CommandText = strSQL;
                // The command is passed by ref and filled in Insert mode. This must come before
                // execution, since the procedure needs every column value.
                setParam.SetParameter(ref cmd, vdrCompanyRegularCharge, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row, expected to be the new
                // key. The cast unboxes, so the value must be a boxed int. A decimal, DBNull or no
                // row at all raises an exception, which is rethrown below.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            // No row-count check is made, so the result is the connection-string lookup's bool
            // whenever the insert does not throw.
            return functionReturnValue;
        }
        /// <summary>
        /// Transactional overload of InsertRow. It neither opens, closes nor commits anything: rcnn
        /// must already be open and rtrn must belong to it, or execution throws. The result stays
        /// true unless an exception is thrown. If the caller later rolls back, the key written to
        /// rintPKRowJustInserted no longer names a stored row.
        /// </summary>
        public bool InsertRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge,
            ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            clsDALCompanyRegularChargeParameter setParam = new clsDALCompanyRegularChargeParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyRegularCharge";
                cmd.CommandText = strSQL;
                setParam.SetParameter(ref cmd, vdrCompanyRegularCharge, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // The transaction must be set on the command, because SQL Server refuses commands
                // on a connection with a pending transaction unless they are enlisted in it.
                cmd.Transaction = rtrn;

                // Same scalar-key contract as the standalone InsertRow: the procedure's first
                // value must be an int.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// This routine updates all columns by calling the stored procedure  
        /// spUpdateCompanyRegularCharge.
        /// </summary>
        public bool UpdateRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge)
        {
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            int intRowCount = 0;
            // The same parameter builder as InsertRow, used here in Update mode.
            clsDALCompanyRegularChargeParameter setParam = new clsDALCompanyRegularChargeParameter();
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyRegularCharge";
                cmd.CommandText = strSQL;
                // Update mode lets the builder include the key that the procedure uses to find the
                // row.
                setParam.SetParameter(ref cmd, vdrCompanyRegularCharge, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intRowCount = cmd.ExecuteNonQuery();
                // Zero affected rows means no row matched the key in the typed row, for example
                // after it was deleted elsewhere. That gives false, not an exception.
                if ((intRowCount == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Transactional overload of UpdateRow. It runs on the caller's open connection and
        /// transaction and leaves commit, rollback and closing to the caller. It returns false when
        /// no row matched, which the caller can use to decide whether to roll back.
        /// </summary>
        public bool UpdateRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            int intRowCount = 0;
            clsDALCompanyRegularChargeParameter setParam = new clsDALCompanyRegularChargeParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyRegularCharge";
                cmd.CommandText = strSQL;
                setParam.SetParameter(ref cmd, vdrCompanyRegularCharge, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // Enlisting the command in rtrn is required for it to run on a connection that has
                // a pending transaction.
                cmd.Transaction = rtrn;

                // No connection-string lookup happens here, so the result depends only on this row
                // count.
                intRowCount = cmd.ExecuteNonQuery();
                if ((intRowCount == 0))
                {
                    functionReturnValue = false;
                }
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// This routine selects all columns for the requested
        /// foreign key value by calling the
        /// stored procedure  spSelectByFKForCompanyRegularChargeByCompany.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            // Loads every row linked to one company key, using the same merge-and-count rules as
            // SelectRow.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyRegularChargeByCompany";
                cmd.CommandText = strSQL;
                // The procedure takes the foreign key under the name @lngFK, not @lngPK.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows from earlier loads stay in the caller's table and count toward the check
                // below.
                rdtCompanyRegularCharge.Load(cmd.ExecuteReader());
                // A company with no charges returns false. A table reused across several companies
                // can still report true.
                if ((rdtCompanyRegularCharge.Rows.Count == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// This routine selects all columns for the requested
        /// foreign key value by calling the
        /// stored procedure  spSelectByFKForCompanyRegularChargeByLURegularCharge.
        /// </summary>
        public bool SelectByFKLURegularCharge(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            // Same as SelectByFKCompany, filtered on the other foreign key.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyRegularChargeByLURegularCharge";
                cmd.CommandText = strSQL;
                // The foreign key value is sent as an int under @lngFK, matching the other FK
                // procedures.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows are added to the caller's table, so clear it first if only this key's rows
                // are wanted.
                rdtCompanyRegularCharge.Load(cmd.ExecuteReader());
                // False means nothing in the table at all, not only that this key matched nothing
                // new.
                if ((rdtCompanyRegularCharge.Rows.Count == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// This routine deletes the rows for the requested foreign key value by calling the stored procedure  
        ///   spDeleteByFKForCompanyRegularChargeByCompany.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            // Removes every row for one company key in a single procedure call.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            int intRowCount = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyRegularChargeByCompany";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The count covers all rows deleted for the key. For example, a company with 4
                // charges gives 4, and the result is true.
                intRowCount = cmd.ExecuteNonQuery();
                // A key with no rows gives false, so deleting twice returns true the first time
                // and false the second.
                if ((intRowCount == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// This routine deletes the rows for the requested foreign key value by calling the stored procedure  
        ///   spDeleteByFKForCompanyRegularChargeByLURegularCharge.
        /// </summary>
        public bool DeleteByFKLURegularCharge(int vintFK)
        {
            // Same as DeleteByFKCompany, keyed on the other foreign key.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            int intRowCount = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyRegularChargeByLURegularCharge";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Any count other than zero, including -1 when counts are suppressed, leaves the
                // result true.
                intRowCount = cmd.ExecuteNonQuery();
                if ((intRowCount == 0))
                {
                    // Zero rows affected is reported as false even though nothing failed.
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }


        /// <summary>
        /// This routine selects all the company regular charges for the passed company ID.
        /// </summary>
        public bool SelectCompanyRegularChargesByCompany(int vintFKCompany, ref DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable rdtCompanyRegularCharge)
        {
            // Fills a table from the extended dataset rather than the standard one, so its column
            // set comes from that procedure's result.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyRegularChargesByCompany";
                cmd.CommandText = strSQL;
                // This procedure names its parameter @lngPKCompany, so the FK value is bound under
                // that name.
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintFKCompany;
                cmd.Connection = cnn;
                cnn.Open();
                // The same Load behaviour applies: existing rows are kept and counted.
                rdtCompanyRegularCharge.Load(cmd.ExecuteReader());
                // A company with no charges returns false.
                if ((rdtCompanyRegularCharge.Rows.Count == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// This routine selects the company regular charges for the passed company ID and charge name.
        /// </summary>
        public bool SelectCompanyRegularChargesByCompanyAndName(int vintFKCompany, string vstrName, ref DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable rdtCompanyRegularChargeByName)
        {
            // Narrows the company lookup to charges matched by name, filling another
            // extended-dataset table.
            bool functionReturnValue = false;
            functionReturnValue = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection ocn = new clsConnection();
                functionReturnValue = ocn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyRegularChargesByCompanyAndName";
                cmd.CommandText = strSQL;
                // The company key is bound as an int, like the by-company lookup.
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintFKCompany;
                // No size is set, so SqlClient takes it from the string's length. A null string,
                // unlike DBNull.Value, leaves the parameter unsent to the procedure.
                cmd.Parameters.Add("@strChargeName", SqlDbType.NVarChar).Value = vstrName;
                cmd.Connection = cnn;
                cnn.Open();
                // The reader fills the caller's table, and existing rows are kept there.
                rdtCompanyRegularChargeByName.Load(cmd.ExecuteReader());
                // No match for the company and name pair gives false, unless the table already
                // held rows.
                if ((rdtCompanyRegularChargeByName.Rows.Count == 0))
                {
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (SqlException se)
            {
                functionReturnValue = false;
                throw se;
            }
            catch (Exception e)
            {
                functionReturnValue = false;
                throw e;
            }
            // True means the table holds at least one row and the connection-string lookup did not
            // return false.
            return functionReturnValue;
        }
    }
}
