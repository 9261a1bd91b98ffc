/*
 * Read-only data access for the vwPortalEmployeePensionFund typed table: each method runs one
 * stored procedure and loads its result set into the caller's DataTable. Connection strings come
 * from clsConnection, and each connection sits in a using block, so it is disposed even when the
 * procedure throws. Besides the single-row and full reads, four methods filter by a
 * GalneRen.Portal.Enums.PortalRowStatus value sent as an int, and two of them also narrow by an
 * employee or company key. Every method returns false when the table is empty after loading and
 * rethrows any exception with its original stack trace.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so methods can be called in any order on any instance.
    /// </summary>
    public class clsDALPortalEmployeePensionFund
    {
        /// <summary>
        /// Reads the view row for key vintPK through spxSelectPortalEmployeePensionFund. Returns
        /// false when there are no rows; otherwise it returns GetConnectionString's result.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                // The using block disposes the connection on every exit path, so an exception
                // between Open and Close still releases it.
                using (SqlConnection cnn = new SqlConnection(strConnection)) //strConnection
                {
                    SqlCommand cmd = new SqlCommand();

                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spxSelectPortalEmployeePensionFund";

                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    cmd.Connection = cnn;

                    cnn.Open();
                    // Load merges into any rows already in the table, so the emptiness check below
                    // means no match only when the table starts empty.
                    rdtPortalEmployeePensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            } //try

            catch (SqlException)
            {
                blnSuccessful = false;
                // A bare throw keeps the original stack trace; the false assigned just before is
                // never returned.
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;

        } //bool SelectRow(Int32 vintPK, ref ;

        /// <summary>
        /// Loads the rows spxSelectPortalEmployeePensionFundAll returns, with no parameters.
        /// </summary>
        public bool SelectRows(ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);
 
                using (SqlConnection cnn = new SqlConnection(strConnection)) //strConnection
                {
                    SqlCommand cmd = new SqlCommand();

                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spxSelectPortalEmployeePensionFundAll";

                    cmd.CommandText = strSQL;
                    cmd.Connection = cnn;

                    cnn.Open();
                    rdtPortalEmployeePensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                    { 
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            } //try

            catch (SqlException)
            {
                blnSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }
            return blnSuccessful;
        } //bool SelectRows(ref Datasets.dst;

        #region Auto-generated Portal Code

        /// <summary>
        /// Loads the rows for one portal row status through
        /// spxSelectPortalEmployeePensionFundPendingUpload.
        /// </summary>
        public bool SelectRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable  rdtPortalEmployeePensionFund)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection)) //strConnection
                {
                    SqlCommand cmd = new SqlCommand();

                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spxSelectPortalEmployeePensionFundPendingUpload";

                    cmd.CommandText = strSQL;
                    // The enum is sent as its underlying integer, so the procedure and the enum's
                    // numeric values must agree; renumbering the enum changes which rows match.
                    cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                    cmd.Connection = cnn;

                    cnn.Open();
                    rdtPortalEmployeePensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            } //try

            catch (SqlException)
            {
                blnSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;

        } //bool SelectRowsPendingUpload(enmPortalRowStatus, ref ;

        /// <summary>
        /// Uses the same status filter as SelectRowsPendingUpload. On the C# side only the
        /// procedure name differs, so any further filtering happens inside
        /// spxSelectPortalEmployeePensionFundPendingUploadWhereParentSent.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection)) //strConnection
                {
                    SqlCommand cmd = new SqlCommand();

                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spxSelectPortalEmployeePensionFundPendingUploadWhereParentSent";

                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                    cmd.Connection = cnn;

                    cnn.Open();
                    rdtPortalEmployeePensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            } //try

            catch (SqlException)
            {
                blnSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;

        } //bool SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref ;

        /// <summary>
        /// Applies the status filter and narrows it to a single employee key, vlngFKEmployee.
        /// </summary>
        public bool SelectRowsPendingUploadByEmployee(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKEmployee, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection)) //strConnection
                {
                    SqlCommand cmd = new SqlCommand();

                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spxSelectPortalEmployeePensionFundPendingUploadByEmployee";

                    cmd.CommandText = strSQL;
                    // SqlClient binds stored-procedure parameters by name, so adding
                    // @lngFKEmployee before the status parameter need not match the procedure's
                    // declaration order.
                    cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
                    cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                    cmd.Connection = cnn;

                    cnn.Open();
                    rdtPortalEmployeePensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            } //try

            catch (SqlException)
            {
                blnSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;

        } //bool SelectRowsPendingUploadByEmployee(enmPortalRowStatus, ref ;

        public bool SelectRowsPendingUploadByCompany(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection)) //strConnection
                {
                    SqlCommand cmd = new SqlCommand();

                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    strSQL = "spxSelectPortalEmployeePensionFundPendingUploadByCompany";

                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                    cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                    cmd.Connection = cnn;

                    cnn.Open();
                    rdtPortalEmployeePensionFund.Load(cmd.ExecuteReader());
                    // Example: a company with no rows in the requested status leaves the table
                    // empty, which gives false rather than an exception.
                    if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            } //try

            catch (SqlException)
            {
                blnSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;

        } //bool SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref ;

		#endregion Auto-generated Portal Code
    } //public class clsDALPortalEmployeePensionFund
} //namespace DORVAVO
