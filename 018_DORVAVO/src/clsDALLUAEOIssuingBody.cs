/*
 * Runs the stored procedures for the LUAEOIssuingBody table. It can read one row or all rows into
 * a typed DataTable, delete one row or all rows, and insert or update a row whose fields
 * clsDALLUAEOIssuingBodyParameter turns into parameters. Each stand-alone method gets a connection
 * string from clsConnection, opens its own connection, runs one procedure and closes the
 * connection at the end of the normal path. The insert and update overloads that take a connection
 * and transaction run on the caller's connection instead. The select, delete and update methods
 * return false when no row is read or affected, and every method rethrows exceptions rather than
 * returning false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    // form Editor maintains this file
    public class clsDALLUAEOIssuingBody
    {
        #region form Editor Generated Methods -- Do not hand edit -  form Editor Will Overwrite
        /// <summary>
        /// Loads the row with key vintPK into the caller's table through spSelect1LUAEOIssuingBody.
        /// The result starts as whatever GetConnectionString returned and becomes false only when
        /// the table is empty afterwards. Because Load adds to the rows already in the table, a
        /// table that already held rows reports true even if the procedure returned none.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstLUAEOIssuingBody.tblLUAEOIssuingBodyDataTable rdtLUAEOIssuingBody)
        {
            bool blnSuccess = true;
            string strSelStmt = "";
            string strConnectionString="";
            try
            {
                clsConnection oconClass = new clsConnection();
                // GetConnectionString fills strConnectionString through the ref argument; its bool
                // result becomes the method's result unless a later check sets it to false.
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;
				
                strSelStmt = "spSelect1LUAEOIssuingBody";
                sqlCmd.CommandText = strSelStmt;
				sqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlCmd.Connection = sqlConn;
				
                sqlConn.Open();
                rdtLUAEOIssuingBody.Load(sqlCmd.ExecuteReader());
                if (rdtLUAEOIssuingBody.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                sqlConn.Close();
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
        /// Appends every row that spSelectAllLUAEOIssuingBody returns; false means the table is
        /// still empty afterwards, e.g. an empty lookup table passed in with no rows already
        /// loaded.
        /// </summary>
        public bool SelectRows(ref dstLUAEOIssuingBody.tblLUAEOIssuingBodyDataTable rdtLUAEOIssuingBody)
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

                strSelStmt = "spSelectAllLUAEOIssuingBody";
                sqlCmd.CommandText = strSelStmt;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                rdtLUAEOIssuingBody.Load(sqlCmd.ExecuteReader());
                if (rdtLUAEOIssuingBody.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                sqlConn.Close();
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
        /// Deletes the row with key vintPK, and ExecuteNonQuery's count decides the result. A count
        /// of 0, e.g. for a key that no longer exists, gives false. A procedure that turns off row
        /// counting makes the count -1, which is not 0, so the result is true.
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

                strDelStmt = "spDelete1LUAEOIssuingBody";
                sqlCmd.CommandText = strDelStmt;
				sqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                // Only exactly 0 counts as failure; a count of 2 or more still gives true.
                if (intCntRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                sqlConn.Close();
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
        /// Clears the table through spDeleteAllLUAEOIssuingBody, which takes no parameters. An
        /// already empty table yields 0 affected rows and so false, even though the call succeeded.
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

                strDelStmt = "spDeleteAllLUAEOIssuingBody";
                sqlCmd.CommandText = strDelStmt;
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                intCntRowsAffected = sqlCmd.ExecuteNonQuery();
                if (intCntRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                sqlConn.Close();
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
        /// Inserts a row on a fresh connection and passes the new key back through
        /// rintPKRowJustInserted. The procedure must return a SQL int in the first column of its
        /// first row: the (int) cast throws for a missing value or another numeric type such as
        /// decimal, and that exception is rethrown. No row check is made, so the result is simply
        /// the value GetConnectionString returned.
        /// </summary>
        public bool InsertRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strInsStmt = "";
            string strConnectionString = "" ;
            clsDALLUAEOIssuingBodyParameter odspClass = new clsDALLUAEOIssuingBodyParameter();
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strInsStmt = "spInsertLUAEOIssuingBody";
                sqlCmd.CommandText = strInsStmt;
                // Insert mode adds the column parameters but no @lngPK; the key comes back from
                // ExecuteScalar instead.
                odspClass.SetParameter(ref sqlCmd, vdrLUAEOIssuingBody, clsEnum.enmSQLOperation.Insert);
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                rintPKRowJustInserted = (int)sqlCmd.ExecuteScalar();
                sqlConn.Close();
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
        /// Runs the same insert on the caller's connection and transaction, so it commits or rolls
        /// back together with the caller's other work. The caller must pass an open connection and
        /// a transaction begun on it; this method never opens, closes or commits them, and never
        /// reassigns the ref arguments. It returns true whenever no exception occurs.
        /// </summary>
        public bool InsertRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref int rintPKRowJustInserted
            ,ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strInsStmt = "";
            clsDALLUAEOIssuingBodyParameter odspClass = new clsDALLUAEOIssuingBodyParameter();
            try
            {
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strInsStmt = "spInsertLUAEOIssuingBody";
                sqlCmd.CommandText = strInsStmt;
                odspClass.SetParameter(ref  sqlCmd, vdrLUAEOIssuingBody, clsEnum.enmSQLOperation.Insert);
                sqlCmd.Connection = rcnn;
                // SqlClient requires a command to carry the transaction that is pending on its
                // connection; if Transaction were left unset, execution would throw.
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
        /// Sends the row to spUpdateLUAEOIssuingBody with the parameters SetParameter builds in
        /// Update mode. A count of 0 affected rows, e.g. when no database row matches, gives false.
        /// </summary>
        public bool UpdateRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody)
        {
            bool blnSuccess = true;
            string strUpdStmt = "";
            string strConnectionString="";
            int intCntRowsAffected=0;
            clsDALLUAEOIssuingBodyParameter odspDSClass = new clsDALLUAEOIssuingBodyParameter();
            try
            {
                clsConnection oconClass = new clsConnection();
                blnSuccess = oconClass.GetConnectionString(ref strConnectionString);
                SqlConnection sqlConn = new SqlConnection(strConnectionString);
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strUpdStmt = "spUpdateLUAEOIssuingBody";
                sqlCmd.CommandText = strUpdStmt;
                odspDSClass.SetParameter(ref  sqlCmd, vdrLUAEOIssuingBody, clsEnum.enmSQLOperation.Update);
                sqlCmd.Connection = sqlConn;

                sqlConn.Open();
                intCntRowsAffected = (int)sqlCmd.ExecuteNonQuery();
                if (intCntRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                sqlConn.Close();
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
        /// Runs the same update on the caller's open connection and transaction. The 0-row check
        /// still gives false, but rolling back is left to the caller.
        /// </summary>
        public bool UpdateRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strUpdStmt = "";
            int intCntRowsAffected=0;
            clsDALLUAEOIssuingBodyParameter odspDSClass = new clsDALLUAEOIssuingBodyParameter();
            try
            {
                SqlCommand sqlCmd = new SqlCommand();
                sqlCmd.CommandType = CommandType.StoredProcedure;

                strUpdStmt = "spUpdateLUAEOIssuingBody";
                sqlCmd.CommandText = strUpdStmt;
                odspDSClass.SetParameter(ref  sqlCmd, vdrLUAEOIssuingBody, clsEnum.enmSQLOperation.Update);
                sqlCmd.Connection = rcnn;
                sqlCmd.Transaction = rtrn;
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
    }
}
