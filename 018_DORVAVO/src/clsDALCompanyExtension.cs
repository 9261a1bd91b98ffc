/*
 * Reads, inserts, updates and deletes rows of the company extension table through stored
 * procedures, one procedure per operation. Most methods get a connection string from
 * clsConnection, open a connection, run one procedure and close the connection in a finally block.
 * Reads fill a typed DataTable that the caller passes in. Writes build their parameters through
 * clsDALCompanyExtensionParameter.SetParameter. Two overloads, one for insert and one for update,
 * take the caller's open connection and transaction instead, so several writes can commit or roll
 * back together. The boolean result tells "no rows found or affected" apart from success, and SQL
 * and other errors are rethrown rather than reported as false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so any instance can serve any number of calls.
    /// </summary>
    public class clsDALCompanyExtension
    {
        #region Attributes

        #endregion

        #region Methods

        /// <summary>
        /// Loads the row whose key is vintPK into rdtCompanyExtension. It returns false when the
        /// table holds no rows afterwards, or when GetConnectionString reported false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            bool blnRtn = true;
            string strProcName = "";

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                // The connection-string result seeds the return value. If it is false, the
                // procedure is still attempted and false carries through to the return unless an
                // exception is thrown.
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1CompanyExtension";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objConn;
                // Open happens outside the inner try. If opening fails, the outer catch rethrows
                // and the finally that closes the connection never runs.
                objConn.Open();
                try
                {
                    // DataTable.Load merges the reader's rows into whatever the table already
                    // holds. The rows found by this call therefore add to any earlier contents
                    // rather than replacing them.
                    rdtCompanyExtension.Load(objCmd.ExecuteReader());
                    // This counts every row in the table after loading, including rows it held
                    // before the call. A table that already had rows returns true even if the
                    // procedure found nothing.
                    if (rdtCompanyExtension.Rows.Count == 0) blnRtn = false;
                }
                finally
                {
                    // Closing in finally releases the connection whether Load succeeds or throws.
                    // Any exception then goes on to the outer catch.
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                // Setting false here has no effect on callers, because the exception is rethrown
                // at once.
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Loads every row returned by the select-all procedure into the caller's table. It returns
        /// false only when the table ends up empty or the connection-string lookup failed.
        /// </summary>
        public bool SelectRows(ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            bool blnRtn = true;
            string strProcName = "";

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectAllCompanyExtension";
                objCmd.CommandText = strProcName;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    rdtCompanyExtension.Load(objCmd.ExecuteReader());
                    if (rdtCompanyExtension.Rows.Count == 0) blnRtn = false;
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Deletes the row with key vintPK and returns false when no row was affected, for example
        /// when that key does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1CompanyExtension";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    // ExecuteNonQuery returns -1 when the procedure suppresses row counts with SET
                    // NOCOUNT ON. This check would then report success even if nothing was
                    // deleted.
                    intRecordsAffected = objCmd.ExecuteNonQuery();
                    if (intRecordsAffected == 0) blnRtn = false;
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Runs the delete-all procedure with no parameters. If the table was already empty, zero
        /// rows are affected and the method returns false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllCompanyExtension";
                objCmd.CommandText = strProcName;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    intRecordsAffected = objCmd.ExecuteNonQuery();
                    if (intRecordsAffected == 0) blnRtn = false;
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Inserts the row on a connection of its own and passes the new key back through
        /// rintPKRowJustInserted. A row with a null foreign key is sent as 0 by the parameter class
        /// convention, not as NULL.
        /// </summary>
        public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted)
        {
            bool blnRtn = true;
            string strProcName = "";
            clsDALCompanyExtensionParameter objParams = new clsDALCompanyExtensionParameter();

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertCompanyExtension";
                objCmd.CommandText = strProcName;
                // Insert mode sends no @lngPK, so the procedure is expected to generate the key
                // itself.
                objParams.SetParameter(ref objCmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Insert);
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    // The procedure's first column of its first row must be a boxed int. A null
                    // result throws NullReferenceException, and a decimal, such as an unconverted
                    // SCOPE_IDENTITY, throws InvalidCastException. The return value stays as the
                    // connection-string result because the insert itself never sets it to false.
                    rintPKRowJustInserted = (int)objCmd.ExecuteScalar();
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Runs the same insert inside the caller's transaction. The caller owns rcnn and rtrn and
        /// must open the connection beforehand, then commit or roll back afterwards; this method
        /// neither opens nor closes anything. It returns true whenever it returns normally.
        /// </summary>
        public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strProcName = "";
            clsDALCompanyExtensionParameter objParams = new clsDALCompanyExtensionParameter();

            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertCompanyExtension";
                objCmd.CommandText = strProcName;
                objParams.SetParameter(ref objCmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Insert);
                // SqlClient requires the command's Transaction to be set when its connection has a
                // pending local transaction, and it must be that connection's transaction. Leaving
                // it unset makes ExecuteScalar throw.
                objCmd.Connection = rcnn;
                objCmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)objCmd.ExecuteScalar();
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;
            clsDALCompanyExtensionParameter objParams = new clsDALCompanyExtensionParameter();

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateCompanyExtension";
                objCmd.CommandText = strProcName;
                // Update mode adds @lngPK ahead of the other fields, so the row's key must hold
                // the target record's key.
                objParams.SetParameter(ref objCmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Update);
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    intRecordsAffected = objCmd.ExecuteNonQuery();
                    if (intRecordsAffected == 0) blnRtn = false;
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional form of UpdateRow, using the caller's open connection and transaction.
        /// Zero affected rows returns false but does not roll anything back; that decision stays
        /// with the caller.
        /// </summary>
        public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;
            clsDALCompanyExtensionParameter objParams = new clsDALCompanyExtensionParameter();

            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateCompanyExtension";
                objCmd.CommandText = strProcName;
                objParams.SetParameter(ref objCmd, vdrCompanyExtension, clsEnum.enmSQLOperation.Update);
                objCmd.Connection = rcnn;
                objCmd.Transaction = rtrn;
                intRecordsAffected = objCmd.ExecuteNonQuery();
                // Unlike the insert overload, this one can return false without an exception, so
                // callers must check the result.
                if (intRecordsAffected == 0) blnRtn = false;
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Loads the extension rows whose company foreign key equals vintFK. As with the other
        /// reads, the count covers the whole table after loading.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            bool blnRtn = true;
            string strProcName = "";

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForCompanyExtensionByCompany";
                objCmd.CommandText = strProcName;
                // The foreign-key procedures take @lngFK rather than @lngPK.
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    rdtCompanyExtension.Load(objCmd.ExecuteReader());
                    if (rdtCompanyExtension.Rows.Count == 0) blnRtn = false;
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        /// <summary>
        /// Deletes every extension row linked to company vintFK. If the company has no extension
        /// rows, nothing is affected and the method returns false.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForCompanyExtensionByCompany";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    intRecordsAffected = objCmd.ExecuteNonQuery();
                    // A return of true only means at least one row was removed, or that the
                    // procedure reported -1. It does not confirm how many rows matched.
                    if (intRecordsAffected == 0) blnRtn = false;
                }
                finally
                {
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        #endregion
    }
}
