/*
 * Reads portal department rows that are pending upload into a typed vwPortalDepartment table, with
 * each method running one stored procedure filtered by a PortalRowStatus value and, in two
 * methods, by a company key. Every method opens its own connection from clsConnection, loads the
 * results into the caller's table and returns false when that table ends up empty. Exceptions are
 * rethrown with a bare throw, so the caller receives the original stack trace.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{

    /// <summary>
    /// This is a specialist class which returns portal departments
    /// </summary>
    ///
    /// <lastupdated>
    ///     20/12/2019
    /// </lastupdated>
    public class clsDALPortalDepartment
    {
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                // A false connection-string result stays as the return value even if rows load.
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spxSelectPortalDepartmentPendingUpload";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                dcmd.Connection = dcnn;
                dcnn.Open();
                // Load adds to whatever rdtPortalDepartment already holds, so reusing one table
                // across calls builds up rows and changes the outcome of the empty check.
                rdtPortalDepartment.Load(dcmd.ExecuteReader());

                if (rdtPortalDepartment.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException) 
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception) 
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Applies the same status filter through
        /// spxSelectPortalDepartmentPendingUploadWhereParentSent. Any selection beyond the status
        /// is decided inside that procedure.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spxSelectPortalDepartmentPendingUploadWhereParentSent";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPortalDepartment.Load(dcmd.ExecuteReader());

                if (rdtPortalDepartment.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Filters by a portal-side company key: vlngWFKPortalCompany is a long sent as BigInt. In
        /// SelectRowsPendingUploadByCompany the key is an int sent as Int.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(
            PortalRowStatus enmPortalRowStatus,
            long vlngWFKPortalCompany,
            ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spxSelectPortalDepartmentPendingUploadByWFKCompany";
                dcmd.CommandText = strSP;
                // The order in which the two parameters are added does not matter, because
                // stored-procedure parameters are matched by name.
                dcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vlngWFKPortalCompany;
                dcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPortalDepartment.Load(dcmd.ExecuteReader());

                if (rdtPortalDepartment.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }


        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spxSelectPortalDepartmentPendingUploadByFKCompany";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                dcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPortalDepartment.Load(dcmd.ExecuteReader());

                if (rdtPortalDepartment.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                // Zero rows gives false rather than an exception, so a false return alone cannot
                // tell an empty result from a failed connection-string lookup.
                dcnn.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }
    }
}
