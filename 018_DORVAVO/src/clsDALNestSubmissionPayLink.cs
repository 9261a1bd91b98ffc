/*
 * Runs the stored procedures for NestSubmissionPayLink rows: select, delete, insert and update by
 * primary key or for the whole table. It can also select and delete by either of two foreign keys,
 * which the procedures name NestTransaction and Pay. Read methods fill the caller's typed
 * DataTable, and insert and update take their parameters from
 * clsDALNestSubmissionPayLinkParameter. Each stand-alone method gets a connection string from
 * clsConnection, opens its own connection and closes it in a finally block, so a failing query
 * still closes it. The overloads that take a connection and transaction run on the caller's.
 * Exceptions are rethrown, never turned into false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    // form Editor maintains this file
    public class clsDALNestSubmissionPayLink
    {
        #region form Editor Generated Methods -- Do not hand edit -  form Editor Will Overwrite
        /// <summary>
        /// Fills rdtNestSubmissionPayLink with the row whose key is vintPK. The result begins as
        /// GetConnectionString's return value and turns false only when the table has no rows after
        /// Load. Because Load merges into existing rows, reusing a filled table can give true for a
        /// key that matched nothing.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnSuccess = true;
            string strSelStmt = "";
            string strConnectionString="";
            try
            {
                clsConnection oconClass = new clsConnection();
                // strConnectionString is filled through ref; the bool from GetConnectionString is
                // kept as the result unless a later check sets it to false.
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;
				
                strSelStmt = "spSelect1NestSubmissionPayLink";
                sqlCmd.CommandText = strSelStmt;
				sqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlCmd.Connection = sqlConn;
				
                sqlConn.Open();
                // The inner try/finally closes the connection whether Load succeeds or throws; the
                // exception then still reaches the outer catch blocks and is rethrown.
                try
                {
                    rdtNestSubmissionPayLink.Load(sqlCmd.ExecuteReader());
                    if (rdtNestSubmissionPayLink.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
		
        /// <summary>
        /// Appends every row from spSelectAllNestSubmissionPayLink to the caller's table. The
        /// result is false when the table ends up empty, e.g. a fresh table passed in while the
        /// database table is empty.
        /// </summary>
        public bool SelectRows(ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnSuccess = true;
            string strSelStmt = "";
            string strConnectionString="";
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strSelStmt = "spSelectAllNestSubmissionPayLink";
                sqlCmd.CommandText = strSelStmt;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    rdtNestSubmissionPayLink.Load(sqlCmd.ExecuteReader());
                    if (rdtNestSubmissionPayLink.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
		
        /// <summary>
        /// Deletes the link row keyed vintPK. The result is false only when the procedure reports
        /// exactly 0 rows affected. If the procedure turns off row counting, ExecuteNonQuery
        /// returns -1 and the result is true whether or not a row was removed.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strDelStmt = "";
            string strConnectionString = "";
            int intCntRowsAffected=0;
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strDelStmt = "spDelete1NestSubmissionPayLink";
                sqlCmd.CommandText = strDelStmt;
				sqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                    if (intCntRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
		
        /// <summary>
        /// Removes all link rows through a procedure that takes no parameters. On an already empty
        /// table the count is 0, so the method returns false although the call succeeded.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strDelStmt = "";
            string strConnectionString = "";
            int intCntRowsAffected = 0;
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strDelStmt = "spDeleteAllNestSubmissionPayLink";
                sqlCmd.CommandText = strDelStmt;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                    if (intCntRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    // Closing in finally also runs when ExecuteNonQuery throws, e.g. on a
                    // constraint conflict, before the outer catch rethrows.
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
		
        /// <summary>
        /// Inserts one link row on its own connection and reports the new key through
        /// rintPKRowJustInserted. The procedure must yield a SQL int in the first column of its
        /// first row. The (int) unboxing throws when the scalar is missing, DBNull or of another
        /// type such as decimal. When nothing throws, the result is the value GetConnectionString
        /// returned.
        /// </summary>
        public bool InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strInsStmt = "";
            string strConnectionString = "" ;
            clsDALNestSubmissionPayLinkParameter odspClass = new clsDALNestSubmissionPayLinkParameter();
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strInsStmt = "spInsertNestSubmissionPayLink";
                sqlCmd.CommandText = strInsStmt;
                // Insert mode leaves @lngPK out. Adding the parameters before attaching the
                // connection does not matter, because stored-procedure parameters are matched by
                // name.
                odspClass.SetParameter(ref sqlCmd, vdrNestSubmissionPayLink, clsEnum.enmSQLOperation.Insert);
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    // If ExecuteScalar or the cast throws, rintPKRowJustInserted keeps the
                    // caller's value, and finally still closes the connection.
                    rintPKRowJustInserted = (int)sqlCmd.ExecuteScalar();
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Inserts inside the caller's transaction. rcnn must already be open and rtrn must have
        /// been begun on it; committing, rolling back and closing stay with the caller. With no row
        /// check it returns true unless an exception is thrown, and the ref arguments are only
        /// read.
        /// </summary>
        public bool InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted
            ,ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strInsStmt = "";
            clsDALNestSubmissionPayLinkParameter odspClass = new clsDALNestSubmissionPayLinkParameter();
            try
            {
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strInsStmt = "spInsertNestSubmissionPayLink";
                sqlCmd.CommandText = strInsStmt;
                odspClass.SetParameter(ref  sqlCmd, vdrNestSubmissionPayLink, clsEnum.enmSQLOperation.Insert);
                sqlCmd.Connection = rcnn;
                // A command on a connection with a pending local transaction must carry that
                // transaction, or SqlClient throws InvalidOperationException when it executes.
                sqlCmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)sqlCmd.ExecuteScalar();
                
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Updates one link row on its own connection, using the parameters built in Update mode.
        /// The result is false when no row is affected, e.g. when the row's key is missing in the
        /// database, and true otherwise.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink)
        {
            bool blnSuccess = true;
            string strUpdStmt = "";
            string strConnectionString="";
            int intCntRowsAffected=0;
            clsDALNestSubmissionPayLinkParameter odspDSClass = new clsDALNestSubmissionPayLinkParameter();
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strUpdStmt = "spUpdateNestSubmissionPayLink";
                sqlCmd.CommandText = strUpdStmt;
                odspDSClass.SetParameter(ref  sqlCmd, vdrNestSubmissionPayLink, clsEnum.enmSQLOperation.Update);
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    intCntRowsAffected = (int)sqlCmd.ExecuteNonQuery();
                    if (intCntRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Runs the update within the caller's transaction. A false result rolls nothing back, so
        /// the caller must decide whether to continue or roll back.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strUpdStmt = "";
            int intCntRowsAffected=0;
            clsDALNestSubmissionPayLinkParameter odspDSClass = new clsDALNestSubmissionPayLinkParameter();
            try
            {
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strUpdStmt = "spUpdateNestSubmissionPayLink";
                sqlCmd.CommandText = strUpdStmt;
                odspDSClass.SetParameter(ref  sqlCmd, vdrNestSubmissionPayLink, clsEnum.enmSQLOperation.Update);
                sqlCmd.Connection = rcnn;
                sqlCmd.Transaction = rtrn;
                // The count is checked here, but the connection stays open for the caller's next
                // command.
                intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                if (intCntRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region add other methods here
        public bool SelectByFKNestTransaction(int vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnSuccess = true;
            string strSelStmt = "";
            string strConnectionString="";
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;
				
                strSelStmt = "spSelectByFKForNestSubmissionPayLinkByNestTransaction";
                sqlCmd.CommandText = strSelStmt;
				// The foreign-key procedures take @lngFK rather than the @lngPK used by the
				// key-based methods.
				sqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                sqlCmd.Connection = sqlConn;
				
                sqlConn.Open();
                try
                {
                    rdtNestSubmissionPayLink.Load(sqlCmd.ExecuteReader());
                    if (rdtNestSubmissionPayLink.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Follows the same steps as SelectByFKNestTransaction but calls the Pay procedure. If the
        /// table already holds rows from an earlier call, the count check cannot report an empty
        /// result, so pass an empty table to get a meaningful false.
        /// </summary>
        public bool SelectByFKPay(int vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnSuccess = true;
            string strSelStmt = "";
            string strConnectionString="";
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;
				
                strSelStmt = "spSelectByFKForNestSubmissionPayLinkByPay";
                sqlCmd.CommandText = strSelStmt;
				sqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                sqlCmd.Connection = sqlConn;
				
                sqlConn.Open();
                try
                {
                    // Load merges by the table's primary key if it has one, so a row already
                    // present is updated in place rather than added twice.
                    rdtNestSubmissionPayLink.Load(sqlCmd.ExecuteReader());
                    if (rdtNestSubmissionPayLink.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        public bool DeleteByFKNestTransaction(int vintFK)
        {
            bool blnSuccess = true;
            string strDelStmt = "";
            string strConnectionString = "";
            int intCntRowsAffected=0;
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strDelStmt = "spDeleteByFKForNestSubmissionPayLinkByNestTransaction";
                sqlCmd.CommandText = strDelStmt;
				sqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                    if (intCntRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Follows the same steps for the Pay foreign key. A key with no linked rows returns false
        /// although nothing went wrong.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
        {
            bool blnSuccess = true;
            string strDelStmt = "";
            string strConnectionString = "";
            int intCntRowsAffected=0;
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strDelStmt = "spDeleteByFKForNestSubmissionPayLinkByPay";
                sqlCmd.CommandText = strDelStmt;
				sqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                try
                {
                    intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                    if (intCntRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    sqlConn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion
    }
}
