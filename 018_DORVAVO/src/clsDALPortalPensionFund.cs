/*
 * Reads rows of the vwPortalPensionFund view type into a typed DataTable passed in by the caller.
 * Each public method wraps one stored procedure: it gets a connection string, opens its own
 * connection, binds the filter values, loads the reader's rows into the table and closes. A false
 * return means the table is empty after loading. Database and other exceptions propagate unchanged
 * through throw;. No fields exist, so there is no shared state and no required call order.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields. Every method is self-contained and opens and closes its own connection.
    /// </summary>
    public class clsDALPortalPensionFund
    {
        #region Extended
        /// <summary>
        /// Looks up one row by key through spxSelectPortalPensionFund. A missing key yields false,
        /// not an exception.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // The string arrives through the ref parameter. Each call then constructs a fresh
                // SqlConnection from it rather than reusing one.
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalPensionFund";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                // Rows are appended to the caller's table, and existing rows stay. If the table
                // has a primary key, rows with matching keys are merged instead of duplicated.
                rdtPortalPensionFund.Load(cmm.ExecuteReader());
                // The check covers the whole table, including rows present before the call. For
                // example, a table passed in with 5 rows returns true even if no row matched
                // vintPK.
                if (rdtPortalPensionFund.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRow

        /// <summary>
        /// Loads everything spxSelectPortalPensionFundAll returns. The result is false only when
        /// the table ends up with zero rows.
        /// </summary>
        public bool SelectRows(ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalPensionFundAll";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalPensionFund.Load(cmm.ExecuteReader());
                if (rdtPortalPensionFund.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRows

        /// <summary>
        /// Filters by status alone, using the integer value of the enum.
        /// </summary>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalPensionFundPendingUpload";
                cmm.CommandText = strSQL;
                // The cast sends the enum's numeric value, so the procedure sees an int rather
                // than a member name.
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalPensionFund.Load(cmm.ExecuteReader());
                if (rdtPortalPensionFund.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUpload

        /// <summary>
        /// Binds the same single status parameter as SelectRowsPendingUpload. Only the procedure
        /// name differs, so any parent-related condition is applied inside that procedure.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalPensionFundPendingUploadWhereParentSent";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalPensionFund.Load(cmm.ExecuteReader());
                if (rdtPortalPensionFund.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUploadWhereParentSent

        /// <summary>
        /// Filters by company and status. The company key is an int bound as Int.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalPensionFundPendingUploadByCompany";
                cmm.CommandText = strSQL;
                // Parameters are matched by name for stored procedures, so this key must be
                // declared as @lngFKCompany in the procedure.
                cmm.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalPensionFund.Load(cmm.ExecuteReader());
                if (rdtPortalPensionFund.Rows.Count == 0) { blnSuccess = false; }
                // The connection is closed after the rows are loaded. The table keeps its data
                // because DataTable holds rows in memory, independent of the connection.
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUploadByCompany


        /// <summary>
        /// Sends the same two parameter names to the same procedure as
        /// SelectRowsPendingUploadByCompany. The company key is widened to a long and bound as
        /// BigInt.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(PortalRowStatus enmPortalRowStatus, 
                                                              long vlngFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalPensionFundPendingUploadByCompany";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngFKCompany", SqlDbType.BigInt).Value = vlngFKCompany;
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalPensionFund.Load(cmm.ExecuteReader());
                // False means the table is empty after loading. For example, a company with no
                // rows in the requested status and an empty incoming table gives false.
                if (rdtPortalPensionFund.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUploadByWFKPortalCompany

        #endregion

    }
}
