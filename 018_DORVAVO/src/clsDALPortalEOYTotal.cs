/*
 * Reads rows of the vwPortalEOYTotal view type into a typed DataTable that the caller supplies,
 * using one stored procedure per public method. Every method runs the same steps: fetch the
 * connection string, build a stored-procedure command, bind any filter values, open a new
 * connection, stream the result into the caller's table with Load, then close. The boolean result
 * reports only whether the table holds rows afterwards. Exceptions are rethrown to the caller
 * rather than turned into false. The class has no fields, so calls share no state and may come in
 * any order.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
    /// <summary>
    /// An instance keeps nothing between calls, so one instance can be reused or a new one created
    /// per call with the same effect.
    /// </summary>
    public class clsDALPortalEOYTotal
    {
        #region Extended

        /// <summary>
        /// Fetches the row whose key is vintPK by running spxSelectPortalEOYTotal and appending its
        /// result to rdtPortalEOYTotal. A key with no match gives false, not an exception.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // The connection string comes back through the ref argument. A new SqlConnection
                // is built on every call, and SqlClient connection pooling is what keeps these
                // repeated opens cheap.
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotal";
                cmm.CommandText = strSQL;
                // The key is bound as a 32-bit Int under @lngPK. Stored-procedure parameters are
                // matched by name, so this name must match the procedure's declaration.
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                // Load adds to whatever the table already holds, merging by primary key if the
                // table defines one. Pass an empty table to see only this result.
                rdtPortalEOYTotal.Load(cmm.ExecuteReader());
                // This counts every row in the table, not only the rows just read. For example, a
                // table that arrived with 3 rows still gives true when the procedure returns
                // nothing.
                if (rdtPortalEOYTotal.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            // Reaching this return means no exception occurred. False here means only that the
            // table is empty.
            return blnSuccess;
        } //SelectRow

        /// <summary>
        /// Runs the parameterless spxSelectPortalEOYTotalAll and appends every row it returns.
        /// Against an empty source with an empty table, the result is false.
        /// </summary>
        public bool SelectRows(ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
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
                strSQL = "spxSelectPortalEOYTotalAll";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalEOYTotal.Load(cmm.ExecuteReader());
                if (rdtPortalEOYTotal.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRows

        /// <summary>
        /// Selects rows by status. The enum parameter is the only filter the C# side supplies.
        /// </summary>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalOYTotal)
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
                strSQL = "spxSelectPortalEOYTotalPendingUpload";
                cmm.CommandText = strSQL;
                // The enum is cast to its integer value before binding, so the procedure compares
                // plain numbers. Any renumbering of PortalRowStatus changes which rows match.
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalOYTotal.Load(cmm.ExecuteReader());
                if (rdtPortalOYTotal.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUpload

        /// <summary>
        /// Binds exactly the same status parameter as SelectRowsPendingUpload. The only difference
        /// on this side is the procedure name, so any extra restriction lives in
        /// spxSelectPortalEOYTotalPendingUploadWhereParentSent.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalOYTotal)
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
                strSQL = "spxSelectPortalEOYTotalPendingUploadWhereParentSent";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalOYTotal.Load(cmm.ExecuteReader());
                if (rdtPortalOYTotal.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUploadWhereParentSent

        /// <summary>
        /// Filters by a company key and by status. The key is a long bound as BigInt, so values
        /// beyond the Int range reach the procedure intact. This differs from
        /// SelectRowsPendingUploadByCompany, which takes an int key.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(PortalRowStatus enmPortalRowStatus, 
                                                               long vlngWFKPortalCompany, 
                                                              ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalOYTotal)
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
                strSQL = "spxSelectPortalEOYTotalPendingUploadByWFKCompany";
                cmm.CommandText = strSQL;
                // Both parameters are bound by name, so the order of these two Add calls does not
                // matter to the procedure.
                cmm.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vlngWFKPortalCompany;
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalOYTotal.Load(cmm.ExecuteReader());
                if (rdtPortalOYTotal.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUploadByWFKPortalCompany

        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotals)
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
                strSQL = "spxSelectPortalEOYTotalPendingUploadByFKCompany";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmm.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPortalEOYTotals.Load(cmm.ExecuteReader());
                // An empty table after the load, for example a company with no rows in the given
                // status, gives false. Callers must treat false as "nothing found", not as an
                // error.
                if (rdtPortalEOYTotals.Rows.Count == 0) { blnSuccess = false; }
                cnn.Close();
            }
            catch (SqlException) { blnSuccess = false; throw; }
            catch (System.Exception) { blnSuccess = false; throw; }
            return blnSuccess;
        } //SelectRowsPendingUploadByCompany

        #endregion
    }
}
