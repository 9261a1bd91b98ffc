/*
 * Runs the stored procedures for RTIDetails rows: select one or all, select or delete by the
 * RTILog foreign key, delete one or all, and insert or update a typed row. The standalone methods
 * get a connection string from clsConnection and open their own connection inside a using block.
 * The overloads that take a connection and transaction run on the caller's objects instead, which
 * lets the caller group them with other commands in one transaction. Reads fill a caller-supplied
 * typed table, while writes report success by rows affected or by the returned key. Every
 * exception is rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALRTIDetails
    {
        /// <summary>
        /// Loads the row with key vintPK into rdtRTIDetails and returns true when the table is
        /// non-empty afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                // The connection-string result seeds the return value, and nothing later sets it
                // back to true.
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                // The using block disposes the connection even when an exception skips the Close
                // call below.
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelect1RTIDetails";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // The reader gets its own using block here, so it is disposed once Load has
                    // consumed it and before the row count is checked.
                    using (SqlDataReader lsqlRdr = lsqlCmd.ExecuteReader())
                    {
                        rdtRTIDetails.Load(lsqlRdr);
                    }
                    // Load merges into existing rows, so the count includes anything the table
                    // held before the call. A table passed in with one row yields true even if no
                    // key matched.
                    if (rdtRTIDetails.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                // Callers receive the SqlException itself. A false return therefore only reports
                // an empty result, never a database error.
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                // Other failures, such as a badly formed connection string rejected by
                // SqlConnection, leave the same way.
                throw exc;
            }
            return (blnReturn);
        }
        public bool SelectRows(ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    // The select-all procedure takes no arguments. An empty result gives false.
                    strProcName = "spSelectAllRTIDetails";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    rdtRTIDetails.Load(lsqlCmd.ExecuteReader());
                    if (rdtRTIDetails.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Deletes the row with key vintPK and returns false when the procedure reports no rows
        /// affected.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spDelete1RTIDetails";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // ExecuteNonQuery returns the rows-affected count, and only an exact 0 is
                    // treated as not found. A -1, which is reported when the procedure suppresses
                    // row counts, still returns true.
                    intRowsAffected = lsqlCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Removes every row through the delete-all procedure. On an already empty table the count
        /// is 0 and the result is false, even though nothing failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spDeleteAllRTIDetails";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    intRowsAffected = lsqlCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Inserts one row on a private connection and hands its new key back through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            clsDALRTIDetailsParameter lobjParam = new clsDALRTIDetailsParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spInsertRTIDetails";
                    lsqlCmd.CommandText = strProcName;
                    // All procedure arguments come from the parameter helper, which receives the
                    // command by ref together with the row and the Insert operation. No parameter
                    // is added here.
                    lobjParam.SetParameter(ref lsqlCmd, vdrRTIDetails, clsEnum.enmSQLOperation.Insert);
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // ExecuteScalar gives the first column of the first result row, and it must be
                    // a boxed int. A null, a DBNull or a value of another numeric type makes the
                    // unboxing cast throw, and the error reaches the caller. No row count is
                    // checked, so the result stays whatever GetConnectionString set.
                    rintPKRowJustInserted = (int)(lsqlCmd.ExecuteScalar());
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Same insert, but run on the caller's connection and transaction. The connection must
        /// already be open and the transaction must belong to it. This method never opens, commits,
        /// rolls back or closes either one.
        /// </summary>
        public bool InsertRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strProcName = "";
            clsDALRTIDetailsParameter lobjParam = new clsDALRTIDetailsParameter();
            try
            {
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertRTIDetails";
                lsqlCmd.CommandText = strProcName;
                lobjParam.SetParameter(ref lsqlCmd, vdrRTIDetails, clsEnum.enmSQLOperation.Insert);
                lsqlCmd.Connection = rcnn;
                // SqlClient rejects a command on a connection with a pending local transaction
                // unless this property names that transaction.
                lsqlCmd.Transaction = rtrn;
                // This overload never consults a connection string, so blnReturn stays true on
                // success and the result is true whenever no exception is thrown.
                rintPKRowJustInserted = (int)(lsqlCmd.ExecuteScalar());
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Updates the stored row described by vdrRTIDetails and returns false when the procedure
        /// changed no rows.
        /// </summary>
        public bool UpdateRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            int intRowsAffected = 0;
            clsDALRTIDetailsParameter lobjParam = new clsDALRTIDetailsParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spUpdateRTIDetails";
                    lsqlCmd.CommandText = strProcName;
                    // The operation flag Update is the only difference from the helper call made
                    // by InsertRow.
                    lobjParam.SetParameter(ref lsqlCmd, vdrRTIDetails, clsEnum.enmSQLOperation.Update);
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // Without a transaction each statement takes effect as it runs, so a false
                    // result here leaves nothing to roll back.
                    intRowsAffected = lsqlCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Transactional update in which the caller owns rcnn and rtrn. A false result leaves the
        /// transaction open, and the caller decides whether to commit or roll back.
        /// </summary>
        public bool UpdateRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strProcName = "";
            int intRowsAffected = 0;
            clsDALRTIDetailsParameter lobjParam = new clsDALRTIDetailsParameter();
            try
            {
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateRTIDetails";
                lsqlCmd.CommandText = strProcName;
                lobjParam.SetParameter(ref lsqlCmd, vdrRTIDetails, clsEnum.enmSQLOperation.Update);
                lsqlCmd.Connection = rcnn;
                lsqlCmd.Transaction = rtrn;
                // The same zero-count rule as the standalone update decides the result. The
                // connection must already be open, since this overload never opens it.
                intRowsAffected = lsqlCmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        public bool SelectByFKRTILog(int vintFK, ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForRTIDetailsByRTILog";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // As in the other reads, Load appends to rows already in the table, so reusing
                    // a filled table affects the result.
                    rdtRTIDetails.Load(lsqlCmd.ExecuteReader());
                    if (rdtRTIDetails.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Deletes all rows for the given RTILog key. The result is false only when the procedure
        /// reports 0 rows affected.
        /// </summary>
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spDeleteByFKForRTIDetailsByRTILog";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    intRowsAffected = lsqlCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                // Any non-SQL exception, such as a failed Open, is rethrown the same way, so no
                // path returns false for an error.
                throw exc;
            }
            return (blnReturn);
        }
    }
}
