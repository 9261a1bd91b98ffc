/*
 * Reads rows of the typed vwPortalPaySMP table in three ways, each through its own stored
 * procedure: by primary key, by a Pay foreign key, or all at once. Each method follows the same
 * path. It gets a connection string from clsConnection, opens a new connection and runs one
 * procedure. It then loads the reader into the caller's table and reports whether that table ended
 * up non-empty. Errors are rethrown, so the boolean only separates an empty result or a false
 * connection-string result from rows found.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    public class clsDALPortalPaySMP
    {
        //***************************************Begin xSelect Code********************************************
        public bool SelectRow(int vintPK, ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                // Whatever GetConnectionString reports becomes the starting result, and later
                // steps can only set it to false. A false here therefore still returns false even
                // when rows load.
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                SqlConnection lsqlCnn = new SqlConnection(strCnn);
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPaySMP";
                lsqlCmd.CommandText = strProcName;
                lsqlCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                lsqlCmd.Connection = lsqlCnn;
                lsqlCnn.Open();
                // DataTable.Load merges into the table rather than clearing it first. Rows the
                // caller already held stay in place and count toward the check below.
                rdtPortalPaySMP.Load(lsqlCmd.ExecuteReader());
                // An empty table gives false. For example, a key with no matching row, loaded into
                // a table passed in empty, returns false.
                if (rdtPortalPaySMP.Rows.Count == 0)
                {
                    blnReturn = false;
                }
                lsqlCnn.Close();
            }
            catch (SqlException)
            {
                blnReturn = false;
                // The bare throw keeps the original stack trace. Because every error leaves this
                // way, the false assigned just above never reaches the caller.
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return (blnReturn);
        }
        public bool SelectRowByPay(int vintFK, ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                SqlConnection lsqlCnn = new SqlConnection(strCnn);
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPaySMPByPay";
                lsqlCmd.CommandText = strProcName;
                // The key is sent as @lngFK rather than @lngPK. The same emptiness rule applies to
                // whatever rows the procedure returns.
                lsqlCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                lsqlCmd.Connection = lsqlCnn;
                lsqlCnn.Open();
                rdtPortalPaySMP.Load(lsqlCmd.ExecuteReader());
                if (rdtPortalPaySMP.Rows.Count == 0)
                {
                    blnReturn = false;
                }
                lsqlCnn.Close();
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return (blnReturn);
        }
        public bool SelectRows(ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnReturn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection lobjConnection = new clsConnection();
                blnReturn = lobjConnection.GetConnectionString(ref strCnn);
                SqlConnection lsqlCnn = new SqlConnection(strCnn);
                SqlCommand lsqlCmd = new SqlCommand();
                lsqlCmd.CommandType = CommandType.StoredProcedure;
                // No parameters are added, so the procedure runs with none. An empty result still
                // returns false.
                strProcName = "spxSelectPortalPaySMPAll";
                lsqlCmd.CommandText = strProcName;
                lsqlCmd.Connection = lsqlCnn;
                lsqlCnn.Open();
                rdtPortalPaySMP.Load(lsqlCmd.ExecuteReader());
                if (rdtPortalPaySMP.Rows.Count == 0)
                {
                    blnReturn = false;
                }
                lsqlCnn.Close();
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return (blnReturn);
        }
        //***************************************End xSelect Code********************************************
    }
}
