using System.Data;
using System.Data.SqlClient;
using System;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for staff loan benefit records. Every method calls a stored procedure and
    /// returns true or false. False only means that nothing was found or nothing was changed.
    /// Database and other errors are not turned into false: they are thrown again to the caller.
    /// </summary>
    public class clsDALEmployeeLoanBenefitInKind
    {
        /// <summary>
        /// Puts the loan total for one employee into rdblSumOfLoan, using the first column of the
        /// first row the procedure returns. The table passed in is not filled here. The return
        /// value depends only on whether that table already held rows when it was passed in.
        /// </summary>
        public bool SelectEmployeeLoanBenefitInKindSumOfLoan(int vintFKEmployee, ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind, ref double rdblSumOfLoan)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                // A new connection string is fetched on every call, so a change to connection
                // settings takes effect on the next call. The returned flag is replaced by later
                // assignments to blnRtn.
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectEmployeeLoanBenefitInKindLoanSUM";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spxSelectEmployeeLoanBenefitInKindLoanSUM" ]
                cmdTemp.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                // The unbox to Double below works only if the procedure returns a SQL float. A
                // decimal or money column throws InvalidCastException. A NULL total, which
                // is what SUM gives when the employee has no loans, is read as zero.
                cnn.Open();
                try
                {
                    // SqlCommand.ExecuteScalar Method - Executes the query, and returns the first column of the first row in the result set returned by the query. Extra columns or rows are ignored
                    object objSum = cmdTemp.ExecuteScalar();
                    rdblSumOfLoan = (objSum == null || objSum == DBNull.Value) ? 0 : (Double)objSum;

                    // The datatable is loaded with the employee's rows, appended to any rows the
                    // caller already put in it, so the row count reflects the records behind the sum.
                    SelectByFKEmployee(vintFKEmployee, ref rdtEmployeeLoanBenefitInKind);
                    if (rdtEmployeeLoanBenefitInKind.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    // The connection is closed whether the call succeeds or throws.
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Collects the caller's row errors just before rethrowing. The array is not used
                // afterwards.
                DataRow[] rowarr = rdtEmployeeLoanBenefitInKind.GetErrors();
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Loads the record whose primary key is vintPK into the caller's table. Returns false when
        /// the table ends up empty.
        /// </summary>
        public bool SelectRow(Int32 vintPK, ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1EmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spSelect1EmployeeLoanBenefitInKind" ]
                cmdTemp.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // Fill the select query result to datatable
                    rdtEmployeeLoanBenefitInKind.Load(cmdTemp.ExecuteReader());

                    // DataTable.Load adds to or merges with rows already in the table. A table that
                    // already held rows therefore returns true even when this key matched nothing.
                    if (rdtEmployeeLoanBenefitInKind.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    // Closing returns the connection to the pool. The reader is left for the
                    // connection close to end.
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Loads every loan benefit record into the caller's table. Returns false only if the table
        /// is still empty afterwards, so an empty database table gives false rather than an error.
        /// </summary>
        public bool SelectRows(ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllEmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // Fill the select query result to datatable
                    rdtEmployeeLoanBenefitInKind.Load(cmdTemp.ExecuteReader());

                    // The count includes any rows the caller put in the table before this call.
                    if (rdtEmployeeLoanBenefitInKind.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes one record by primary key. Returns false when no row was affected, for example
        /// when the key does not exist or was already deleted. That case does not throw.
        /// </summary>
        public bool DeleteRow(Int32 vintPK)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1EmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spDelete1EmployeeLoanBenefitInKind" ]
                cmdTemp.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                    // record with pk of %1 doesn't exist (no rows affected)
                    intRowsAffected = cmdTemp.ExecuteNonQuery();
                    // ExecuteNonQuery returns -1 when the procedure runs SET NOCOUNT ON. That value is
                    // not 0, so it counts as success even if nothing was deleted.
                    if (intRowsAffected == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes every loan benefit record for all employees in one call, outside any
        /// transaction. Returns false when the table was already empty.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllEmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                    // no rows exist (no rows affected)
                    intRowsAffected = cmdTemp.ExecuteNonQuery();
                    // A count of 0 means there were no rows to delete, not that the delete failed.
                    if (intRowsAffected == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Inserts one row on a connection of its own. The new primary key comes back in
        /// rintPKRowJustInserted. The parameter class decides which columns are sent, and for
        /// Insert the primary key is left out.
        /// </summary>
        public bool InsertRow(dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind, ref Int32 rintPKRowJustInserted)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            // The parameter helper is created before the try block, so a failure in its
            // constructor is not caught by the handlers below.
            clsDALEmployeeLoanBenefitInKindParameter objClsForParameters = new clsDALEmployeeLoanBenefitInKindParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertEmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spInsertEmployeeLoanBenefitInKind" ]
                // NOTE - the primary key, and any column with default binding and additional column is NOT entered.
                objClsForParameters.SetParameter(ref cmdTemp, vdrEmployeeLoanBenefitInKind, clsEnum.enmSQLOperation.Insert);
                // end of get parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // SqlCommand.ExecuteScalar Method - Executes the query, and returns the first column of the first row in the result set returned by the query. Extra columns or rows are ignored
                    // If the cast throws, the row may already be written while the caller still
                    // gets an exception.
                    rintPKRowJustInserted = (Int32)cmdTemp.ExecuteScalar();
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional insert. The caller owns rcnn and rtrn: the connection must already be
        /// open, and rtrn must have been started on that same connection. This method never opens,
        /// closes, commits or rolls back. Commit or rollback of the insert is left to the caller.
        /// The ref parameters are not reassigned here.
        /// </summary>
        public bool InsertRow(dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind, ref Int32 rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strSQL = "";
            clsDALEmployeeLoanBenefitInKindParameter objClsForParameters = new clsDALEmployeeLoanBenefitInKindParameter();

            try
            {

                // Possible exceptions:
                // System.ArgumentException: The connection property has not been set.
                // System.InvalidOperationException: The connection is closed. Current state is closed.

                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertEmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spInsertEmployeeLoanBenefitInKind" ]
                // NOTE - the primary key, and any column with default binding and additional column is NOT entered.
                objClsForParameters.SetParameter(ref cmdTemp, vdrEmployeeLoanBenefitInKind, clsEnum.enmSQLOperation.Insert);
                // end of get parameters

                cmdTemp.Connection = rcnn;
                // Once a connection has an open transaction, a command on it must have Transaction
                // set. Otherwise SqlCommand throws InvalidOperationException.
                cmdTemp.Transaction = rtrn;
                // SqlCommand.ExecuteScalar Method - Executes the query, and returns the first column of the first row in the result set returned by the query. Extra columns or rows are ignored
                rintPKRowJustInserted = (Int32)cmdTemp.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Updates one row on a connection of its own. Returns false when no row matched the keys
        /// that the parameter class sent for Update.
        /// </summary>
        public bool UpdateRow(dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            Int32 intRowsAffected = 0;
            clsDALEmployeeLoanBenefitInKindParameter objClsForParameters = new clsDALEmployeeLoanBenefitInKindParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateEmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spUpdateEmployeeLoanBenefitInKind" ]
                objClsForParameters.SetParameter(ref cmdTemp, vdrEmployeeLoanBenefitInKind, clsEnum.enmSQLOperation.Update);
                // end of get parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                    // record has been updated by another user (no rows affected)
                    intRowsAffected = cmdTemp.ExecuteNonQuery();
                    // Zero rows affected is returned as false, not thrown. A caller that ignores the
                    // result will not notice a missed update.
                    if (intRowsAffected == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional update. The caller owns the open connection and its transaction, as in the
        /// transactional insert. A false result does not roll back anything; deciding that is left
        /// to the caller.
        /// </summary>
        public bool UpdateRow(dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strSQL = "";
            Int32 intRowsAffected = 0;
            clsDALEmployeeLoanBenefitInKindParameter objClsForParameters = new clsDALEmployeeLoanBenefitInKindParameter();

            try
            {

                // Possible exceptions:
                // System.ArgumentException: The connection property has not been set.
                // System.InvalidOperationException: The connection is closed. Current state is closed.

                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateEmployeeLoanBenefitInKind";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spUpdateEmployeeLoanBenefitInKind" ]
                objClsForParameters.SetParameter(ref cmdTemp, vdrEmployeeLoanBenefitInKind, clsEnum.enmSQLOperation.Update);
                // end of get parameters

                cmdTemp.Connection = rcnn;
                // Without this assignment, running a command on a connection that has a pending
                // transaction throws InvalidOperationException.
                cmdTemp.Transaction = rtrn;
                // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                // record has been updated by another user (no rows affected)
                intRowsAffected = cmdTemp.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRtn = false;
                // A bare throw keeps the original stack trace of the exception.
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }

        /// <summary>
        /// Loads all loan benefit rows for one employee, matched on that employee's foreign key
        /// value. Returns false when the employee has none and the table was empty to begin with.
        /// </summary>
        public bool SelectByFKEmployee(Int32 vintFK, ref dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable rdtEmployeeLoanBenefitInKind)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForEmployeeLoanBenefitInKindByEmployee";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spSelectByFKForEmployeeLoanBenefitInKindByEmployee" ]
                cmdTemp.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // Fill the select query result to datatable
                    rdtEmployeeLoanBenefitInKind.Load(cmdTemp.ExecuteReader());

                    // Rows already in the caller's table are counted too, so reuse a table only after
                    // clearing it if the result matters.
                    if (rdtEmployeeLoanBenefitInKind.Rows.Count == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes all loan benefit rows for one employee in one statement, outside any
        /// transaction. Returns false when that employee had none.
        /// </summary>
        public bool DeleteByFKEmployee(Int32 vintFK)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForEmployeeLoanBenefitInKindByEmployee";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spDeleteByFKForEmployeeLoanBenefitInKindByEmployee" ]
                cmdTemp.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();
                try
                {
                    // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                    // no record with this foreign key exists (no rows affected)
                    intRowsAffected = cmdTemp.ExecuteNonQuery();
                    // A count of -1, seen when the procedure suppresses row counts, passes this check
                    // as success.
                    if (intRowsAffected == 0)
                    {
                        blnRtn = false;
                    }
                }
                finally
                {
                    cnn.Close(); // with a dataadapter, you could just leave this up to the garbage collector since dataadapter.fill opens and closes the connection each time it is invoked                
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

    }
}
