/*
 * Wraps the ReportDeptDivLoc stored procedures so callers can read, insert, update and delete rows
 * of the typed tblReportDeptDivLoc table. Rows can be fetched by key, all at once, or by either of
 * two foreign keys, Report and Company, and deleted in the same ways. The standalone methods build
 * a connection from clsConnection's string, open it inside a using block and run one procedure.
 * The InsertRow and UpdateRow overloads that take a connection and transaction run on the caller's
 * open objects and leave their lifetime to the caller. Booleans report empty results or zero
 * affected rows, while errors propagate as exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALReportDeptDivLoc
    {
        /// <summary>
        /// Fetches the row keyed by vintPK into the caller's table. The ref table must already
        /// exist, because Load is called on it directly.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                // GetConnectionString fills strCnn through ref, and its boolean seeds the result.
                // A false here survives to the return even if rows load.
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                // Disposing through using closes the connection on the exception path as well.
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelect1ReportDeptDivLoc";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // The reader goes straight to Load without its own using, and Load reads the
                    // whole first result set into the table.
                    rdtReportDeptDivLoc.Load(lsqlCmd.ExecuteReader());
                    // Load adds to existing rows rather than replacing them. A table reused across
                    // calls keeps earlier rows, and those rows can make this check pass for a key
                    // that matched nothing.
                    if (rdtReportDeptDivLoc.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                    lsqlCnn.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                blnReturn = false;
                // The error is rethrown to the caller, and the false assigned just above is
                // discarded along with the method frame.
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return (blnReturn);
        }
        public bool SelectRows(ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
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
                    // The select-all procedure takes no arguments. When it returns no rows and the
                    // table was empty, the result is false.
                    strProcName = "spSelectAllReportDeptDivLoc";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    rdtReportDeptDivLoc.Load(lsqlCmd.ExecuteReader());
                    if (rdtReportDeptDivLoc.Rows.Count == 0)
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
        /// Deletes the row keyed by vintPK and returns false when the procedure reports 0 rows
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
                    strProcName = "spDelete1ReportDeptDivLoc";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // The count comes from ExecuteNonQuery. If the procedure turns off row
                    // counting, the call returns -1, which passes the == 0 test and yields true.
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
        /// Runs the delete-all procedure. If it removes 12 rows, ExecuteNonQuery returns 12 and the
        /// result is true; with nothing to remove it returns 0 and the result is false.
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
                    strProcName = "spDeleteAllReportDeptDivLoc";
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
        /// Inserts vdrReportDeptDivLoc on its own connection and writes the new key into
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            clsDALReportDeptDivLocParameter lobjParam = new clsDALReportDeptDivLocParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spInsertReportDeptDivLoc";
                    lsqlCmd.CommandText = strProcName;
                    // The parameter helper fills the command through ref from the row, using the
                    // Insert flag. The procedure's arguments come only from this call.
                    lobjParam.SetParameter(ref lsqlCmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Insert);
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // The scalar is unboxed straight to int, so the procedure must return the key
                    // as an int in the first column of its first row. A DBNull, long or decimal
                    // value throws InvalidCastException, and a missing row gives null and a
                    // NullReferenceException.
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
        /// Transactional insert: rcnn must be open and rtrn must have been begun on it. Commit or
        /// rollback is left to the caller, who also receives the key through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strProcName = "";
            clsDALReportDeptDivLocParameter lobjParam = new clsDALReportDeptDivLocParameter();
            try
            {
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertReportDeptDivLoc";
                lsqlCmd.CommandText = strProcName;
                lobjParam.SetParameter(ref lsqlCmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Insert);
                lsqlCmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless that transaction is set here.
                lsqlCmd.Transaction = rtrn;
                // No row count is checked and no connection-string result is involved, so this
                // overload returns true whenever the scalar converts.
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
        /// Standalone update of the row described by vdrReportDeptDivLoc. Returns false when the
        /// procedure reports zero affected rows.
        /// </summary>
        public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            int intRowsAffected = 0;
            clsDALReportDeptDivLocParameter lobjParam = new clsDALReportDeptDivLocParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                using (SqlConnection lsqlCnn = new SqlConnection(strCnn))
                {
                    SqlCommand lsqlCmd = new SqlCommand();
                    lsqlCmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spUpdateReportDeptDivLoc";
                    lsqlCmd.CommandText = strProcName;
                    // This is the same helper as in InsertRow, passed the Update flag instead of
                    // Insert.
                    lobjParam.SetParameter(ref lsqlCmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Update);
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // Without a transaction the update takes effect as soon as it runs, so a false
                    // result has nothing to roll back.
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
        /// Transactional update on the caller's connection with the same rows-affected rule. A
        /// false result leaves rtrn open for the caller to commit or roll back.
        /// </summary>
        public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strProcName = "";
            int intRowsAffected = 0;
            clsDALReportDeptDivLocParameter lobjParam = new clsDALReportDeptDivLocParameter();
            try
            {
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateReportDeptDivLoc";
                lsqlCmd.CommandText = strProcName;
                lobjParam.SetParameter(ref lsqlCmd, vdrReportDeptDivLoc, clsEnum.enmSQLOperation.Update);
                lsqlCmd.Connection = rcnn;
                lsqlCmd.Transaction = rtrn;
                // rcnn must already be open, because this overload never calls Open or Close, and
                // ExecuteNonQuery throws on a closed connection.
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
        public bool SelectByFKReport(int vintFK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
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
                    strProcName = "spSelectByFKForReportDeptDivLocByReport";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // Rows already in the table stay there and are counted, so results from an
                    // earlier call can make this check true.
                    rdtReportDeptDivLoc.Load(lsqlCmd.ExecuteReader());
                    if (rdtReportDeptDivLoc.Rows.Count == 0)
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
        public bool SelectByFKCompany(int vintFK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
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
                    strProcName = "spSelectByFKForReportDeptDivLocByCompany";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    rdtReportDeptDivLoc.Load(lsqlCmd.ExecuteReader());
                    if (rdtReportDeptDivLoc.Rows.Count == 0)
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
        /// Deletes every row tied to the Report key vintFK. If the procedure removes 3 rows, the
        /// count is 3 and the result is true; a key with none gives 0 and false.
        /// </summary>
        public bool DeleteByFKReport(int vintFK)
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
                    strProcName = "spDeleteByFKForReportDeptDivLocByReport";
                    lsqlCmd.CommandText = strProcName;
                    lsqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    lsqlCmd.Connection = lsqlCnn;
                    lsqlCnn.Open();
                    // Each delete runs on its own connection with no transaction, so rows removed
                    // here stay removed even if a later call fails.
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
        /// Deletes the rows tied to the Company key, with the same zero-count rule as
        /// DeleteByFKReport deciding the result.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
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
                    strProcName = "spDeleteByFKForReportDeptDivLocByCompany";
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
                // Any other exception, such as a failed Open, is rethrown as well, so callers must
                // handle both kinds.
                throw exc;
            }
            return (blnReturn);
        }
    }
}
