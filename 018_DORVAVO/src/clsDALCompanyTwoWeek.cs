using System.Data;
using System.Data.SqlClient;
using System;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for company fortnightly pay periods. It uses the same pattern as the loan
    /// benefit class: true on success, false when no rows were found or affected, and errors thrown
    /// again.
    /// </summary>
    public class clsDALCompanyTwoWeek
    {
        public bool SelectCompanyTwoWeekByCompanyWeekNumber(int vintFK, int lngMonthNumber, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyTwoWeekByCompanyWeekNumber";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spxSelectCompanyTwoWeekByCompanyWeekNumber" ]
                cmdTemp.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // The argument named as a month is bound to the week-number parameter, so callers
                // must pass the week number here.
                cmdTemp.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = lngMonthNumber;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // Fill the select query result to datatable
                rdtCompanyTwoWeek.Load(cmdTemp.ExecuteReader());

                // DataTable.Load merges into existing rows, so a pre-filled table can make this
                // true when the lookup found nothing.
                if (rdtCompanyTwoWeek.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                // This runs only on success. After an exception, the using block disposes the
                // connection.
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
        /// Loads the company's pay period that the procedure treats as the next one for
        /// vdtmDueDate. Whether a period that starts on that date counts as next depends on the
        /// procedure. Returns false when no later period exists and the table was empty.
        /// </summary>
        public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDueDate, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectNextCompany2WeekByDate";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spxSelectNextCompany2WeekByDate" ]
                cmdTemp.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDueDate;
                cmdTemp.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // Fill the select query result to datatable
                rdtCompanyTwoWeek.Load(cmdTemp.ExecuteReader());

                // An empty result usually means that the calendar has no period after the date, so
                // callers should handle false before reading row 0.
                if (rdtCompanyTwoWeek.Rows.Count == 0)
                {
                    blnRtn = false;
                }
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
        /// Loads the company's pay period before or at vdtmDueDate, as the procedure defines it.
        /// This pairs with SelectNextByFKCompanyAndDate and takes the parameters in the same order.
        /// Returns false when no earlier period exists.
        /// </summary>
        public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDueDate, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectLastCompany2WeekByDate";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spxSelectLastCompany2WeekByDate" ]
                cmdTemp.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDueDate;
                cmdTemp.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // Fill the select query result to datatable
                rdtCompanyTwoWeek.Load(cmdTemp.ExecuteReader());

                // Rows already in the caller's table count here, so clear the table between the
                // Next and Last lookups if the same one is reused.
                if (rdtCompanyTwoWeek.Rows.Count == 0)
                {
                    blnRtn = false;
                }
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
        /// Loads one fortnight by primary key. Returns false when the key does not exist and the
        /// table was empty.
        /// </summary>
        public bool SelectRow(Int32 vintPK, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1CompanyTwoWeek";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spSelect1CompanyTwoWeek" ]
                cmdTemp.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // Fill the select query result to datatable
                rdtCompanyTwoWeek.Load(cmdTemp.ExecuteReader());

                // The check comes after Load, so it reflects the whole table and not just the rows
                // this call returned.
                if (rdtCompanyTwoWeek.Rows.Count == 0)
                {
                    blnRtn = false;
                }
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
        /// Loads every fortnight of every company. Returns false only when the table is still empty
        /// afterwards.
        /// </summary>
        public bool SelectRows(ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllCompanyTwoWeek";
                cmdTemp.CommandText = strSQL;

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // Fill the select query result to datatable
                rdtCompanyTwoWeek.Load(cmdTemp.ExecuteReader());

                if (rdtCompanyTwoWeek.Rows.Count == 0)
                {
                    blnRtn = false;
                }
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
        /// Deletes one fortnight by primary key. Returns false when no row was affected. A missing
        /// key is not an error.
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
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1CompanyTwoWeek";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spDelete1CompanyTwoWeek" ]
                cmdTemp.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                // record with pk of %1 doesn't exist (no rows affected)
                intRowsAffected = cmdTemp.ExecuteNonQuery();
                // A count of -1 from a procedure using SET NOCOUNT ON passes as success.
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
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
        /// Deletes every fortnight of every company in one call, outside any transaction. Returns
        /// false if none existed.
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
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllCompanyTwoWeek";
                cmdTemp.CommandText = strSQL;

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                // no rows exist (no rows affected)
                intRowsAffected = cmdTemp.ExecuteNonQuery();
                // A count of 0 here only means the table was already empty.
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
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
        /// Inserts one fortnight on a connection of its own. The new primary key comes back in
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref Int32 rintPKRowJustInserted)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            // The parameter helper is built outside the try block, so an exception from its
            // constructor bypasses the handlers.
            clsDALCompanyTwoWeekParameter objClsForParameters = new clsDALCompanyTwoWeekParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyTwoWeek";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spInsertCompanyTwoWeek" ]
                // NOTE - the primary key, and any column with default binding and additional column is NOT entered.
                objClsForParameters.SetParameter(ref cmdTemp, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Insert);
                // end of get parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // SqlCommand.ExecuteScalar Method - Executes the query, and returns the first column of the first row in the result set returned by the query. Extra columns or rows are ignored
                rintPKRowJustInserted = (Int32)cmdTemp.ExecuteScalar();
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
        /// Transactional insert. rcnn must be open and rtrn must belong to it. Opening, closing and
        /// commit stay with the caller. The ref parameters are only read.
        /// </summary>
        public bool InsertRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref Int32 rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strSQL = "";
            clsDALCompanyTwoWeekParameter objClsForParameters = new clsDALCompanyTwoWeekParameter();

            try
            {

                // Possible exceptions:
                // System.ArgumentException: The connection property has not been set.
                // System.InvalidOperationException: The connection is closed. Current state is closed.

                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertCompanyTwoWeek";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spInsertCompanyTwoWeek" ]
                // NOTE - the primary key, and any column with default binding and additional column is NOT entered.
                objClsForParameters.SetParameter(ref cmdTemp, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Insert);
                // end of get parameters

                cmdTemp.Connection = rcnn;
                // This assignment is required whenever the connection has an active transaction.
                // Without it, ExecuteScalar throws InvalidOperationException.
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
        /// Updates one fortnight on a connection of its own. Returns false when no row matched the
        /// keys sent for Update.
        /// </summary>
        public bool UpdateRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            Int32 intRowsAffected = 0;
            clsDALCompanyTwoWeekParameter objClsForParameters = new clsDALCompanyTwoWeekParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyTwoWeek";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spUpdateCompanyTwoWeek" ]
                objClsForParameters.SetParameter(ref cmdTemp, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Update);
                // end of get parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                // record has been updated by another user (no rows affected)
                intRowsAffected = cmdTemp.ExecuteNonQuery();
                // Zero rows is reported as false, not as an exception, so callers must check the
                // result.
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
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
        /// Transactional update, with the same caller-owned connection and transaction as the
        /// insert. A false result leaves the transaction open and unchanged, so the caller decides
        /// on rollback.
        /// </summary>
        public bool UpdateRow(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strSQL = "";
            Int32 intRowsAffected = 0;
            clsDALCompanyTwoWeekParameter objClsForParameters = new clsDALCompanyTwoWeekParameter();

            try
            {

                // Possible exceptions:
                // System.ArgumentException: The connection property has not been set.
                // System.InvalidOperationException: The connection is closed. Current state is closed.

                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyTwoWeek";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spUpdateCompanyTwoWeek" ]
                objClsForParameters.SetParameter(ref cmdTemp, vdrCompanyTwoWeek, clsEnum.enmSQLOperation.Update);
                // end of get parameters

                cmdTemp.Connection = rcnn;
                // This has to be set because the connection has an active transaction. Otherwise
                // ExecuteNonQuery throws.
                cmdTemp.Transaction = rtrn;
                // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                // record has been updated by another user (no rows affected)
                intRowsAffected = cmdTemp.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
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
        /// Loads all fortnights of one company, matched on the company's foreign key value. Returns
        /// false when the company has none and the table was empty beforehand.
        /// </summary>
        public bool SelectByFKCompany(Int32 vintFK, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyTwoWeekByCompany";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spSelectByFKForCompanyTwoWeekByCompany" ]
                cmdTemp.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // Fill the select query result to datatable
                rdtCompanyTwoWeek.Load(cmdTemp.ExecuteReader());

                // Rows added by earlier calls with the same table count here as well.
                if (rdtCompanyTwoWeek.Rows.Count == 0)
                {
                    blnRtn = false;
                }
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
        /// Deletes every fortnight of one company in one statement, outside any transaction.
        /// Returns false when the company had none.
        /// </summary>
        public bool DeleteByFKCompany(Int32 vintFK)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConnectionString = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmdTemp = new SqlCommand();
                cmdTemp.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyTwoWeekByCompany";
                cmdTemp.CommandText = strSQL;
                // get parameters for stored procedure - [ GetSPParameters "spDeleteByFKForCompanyTwoWeekByCompany" ]
                cmdTemp.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // end of hard coded parameters

                // Open Connection
                cmdTemp.Connection = cnn;
                cnn.Open();

                // SqlCommand.ExecuteNonQuery Method - Executes a Transact-SQL statement against the connection and returns the number of rows affected.
                // no record with this foreign key exists (no rows affected)
                intRowsAffected = cmdTemp.ExecuteNonQuery();
                // A count of -1, seen when row counts are suppressed, passes as success even if no
                // row was removed.
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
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
