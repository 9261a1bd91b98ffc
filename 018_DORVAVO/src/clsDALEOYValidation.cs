/*
 * Manages the end-of-year validation table through a fixed set of stored procedures, one for each
 * action: select by key, by company or all, delete by key, by company or all, and insert and
 * update. Apart from the two overloads that join a caller's transaction, every method builds a
 * SqlConnection from the string supplied by clsConnection, runs its single procedure and closes
 * the connection in finally. Write parameters come from clsDALEOYValidationParameter.SetParameter,
 * which receives the operation so it can decide whether the key is included. A false result means
 * an empty result or zero affected rows, while errors are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so instances are interchangeable and carry nothing between calls.
    /// </summary>
    public class clsDALEOYValidation
    {
        #region Attributes

        #endregion

        #region Methods

        /// <summary>
        /// Fetches the validation row with key vintPK into rdtEOYValidation. It returns true when
        /// the table is non-empty after loading, so rows already present count too.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            bool blnRtn = true;
            string strProcName = "";

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                // If clsConnection reports failure here, the method still tries the connection and
                // returns false even when rows load.
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1EOYValidation";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objConn;
                // The connection opens before the inner try. A failed Open skips the finally, and
                // the exception reaches the outer catch.
                objConn.Open();
                try
                {
                    // Load merges into the existing contents of rdtEOYValidation instead of
                    // clearing it first.
                    rdtEOYValidation.Load(objCmd.ExecuteReader());
                    if (rdtEOYValidation.Rows.Count == 0) blnRtn = false;
                }
                finally
                {
                    // The finally closes the connection on both success and failure of the read.
                    objConn.Close();
                }
            }
            catch (SqlException sqlExcep)
            {
                // The flag is irrelevant after this point because the exception propagates.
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
        /// Reads all validation rows through the select-all procedure, with no parameters. An empty
        /// source table together with an empty target table gives false.
        /// </summary>
        public bool SelectRows(ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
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
                strProcName = "spSelectAllEOYValidation";
                objCmd.CommandText = strProcName;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    rdtEOYValidation.Load(objCmd.ExecuteReader());
                    if (rdtEOYValidation.Rows.Count == 0) blnRtn = false;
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
        /// Removes one validation row by key. False means no row was affected, for example when the
        /// key is unknown, or that the connection-string lookup failed.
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
                strProcName = "spDelete1EOYValidation";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    // When row counts are switched off in the procedure, the value returned is -1
                    // and passes this check as success.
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
        /// Deletes every validation row. A second call on an already empty table affects zero rows
        /// and returns false.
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
                strProcName = "spDeleteAllEOYValidation";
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
        /// Inserts one validation row on its own connection and returns the generated key in
        /// rintPKRowJustInserted. The boolean result is only the connection-string outcome, because
        /// a failed insert throws instead.
        /// </summary>
        public bool InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref int rintPKRowJustInserted)
        {
            bool blnRtn = true;
            string strProcName = "";
            clsDALEOYValidationParameter objParams = new clsDALEOYValidationParameter();

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertEOYValidation";
                objCmd.CommandText = strProcName;
                // SetParameter runs before the connection is set or opened. Parameter errors
                // therefore surface before any database work.
                objParams.SetParameter(ref objCmd, vdrEOYValidation, clsEnum.enmSQLOperation.Insert);
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    // The scalar must come back as a boxed int. Null or any other numeric type
                    // makes the cast throw, and rintPKRowJustInserted is then left unchanged.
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
        /// Inserts within the caller's transaction on the caller's open connection, which stay
        /// owned and finished by the caller. The result is true whenever no exception occurs.
        /// </summary>
        public bool InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strProcName = "";
            clsDALEOYValidationParameter objParams = new clsDALEOYValidationParameter();

            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertEOYValidation";
                objCmd.CommandText = strProcName;
                objParams.SetParameter(ref objCmd, vdrEOYValidation, clsEnum.enmSQLOperation.Insert);
                // Both the connection and the transaction are taken from the caller. SqlClient
                // rejects the command if the transaction belongs to a different connection, or if
                // it is left unset while one is pending.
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

        /// <summary>
        /// Updates the validation row whose key is carried in the row itself. False means the key
        /// matched nothing.
        /// </summary>
        public bool UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;
            clsDALEOYValidationParameter objParams = new clsDALEOYValidationParameter();

            try
            {
                clsConnection cls = new clsConnection();
                string strConn = "";
                blnRtn = cls.GetConnectionString(ref strConn);
                SqlConnection objConn = new SqlConnection(strConn);
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateEOYValidation";
                objCmd.CommandText = strProcName;
                // Passing Update here is what adds @lngPK to the parameters. Insert mode would
                // leave the procedure without its key.
                objParams.SetParameter(ref objCmd, vdrEOYValidation, clsEnum.enmSQLOperation.Update);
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
        /// Update variant for use inside a larger transaction. A false result leaves earlier work
        /// in rtrn uncommitted until the caller acts.
        /// </summary>
        public bool UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intRecordsAffected = 0;
            clsDALEOYValidationParameter objParams = new clsDALEOYValidationParameter();

            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateEOYValidation";
                objCmd.CommandText = strProcName;
                objParams.SetParameter(ref objCmd, vdrEOYValidation, clsEnum.enmSQLOperation.Update);
                objCmd.Connection = rcnn;
                objCmd.Transaction = rtrn;
                intRecordsAffected = objCmd.ExecuteNonQuery();
                // Zero affected rows is reported as false rather than thrown, so the caller
                // decides whether to roll back.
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
        /// Loads all validation rows for company vintFK through its foreign-key procedure. An empty
        /// result for that company gives false only if the table held no rows before.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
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
                strProcName = "spSelectByFKForEOYValidationByCompany";
                objCmd.CommandText = strProcName;
                // The company key travels as @lngFK. The procedure matches rows on that column,
                // not on the validation row's own key.
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    rdtEOYValidation.Load(objCmd.ExecuteReader());
                    if (rdtEOYValidation.Rows.Count == 0) blnRtn = false;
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
        /// Deletes every validation row belonging to company vintFK. A company with no such rows
        /// gives zero affected rows and returns false.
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
                strProcName = "spDeleteByFKForEOYValidationByCompany";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objConn;
                objConn.Open();
                try
                {
                    // A positive count or -1 both give true, so the result does not confirm how
                    // many rows were removed.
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

        #endregion
    }
}
