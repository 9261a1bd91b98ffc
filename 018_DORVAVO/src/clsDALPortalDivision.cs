/*
 * Reads division rows awaiting portal upload from SQL Server into a caller-supplied typed view
 * table, using four stored-procedure queries that differ only in procedure name and filter
 * parameters. Each method gets a connection string from clsConnection, opens a fresh connection,
 * runs its procedure with the row status as an int, loads the results into the ref table and
 * returns a bool. False means either the connection string lookup returned false or the table
 * holds no rows after loading. Database and other errors are rethrown rather than turned into
 * false, and no state is kept between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
    public class clsDALPortalDivision
    {
        /// <summary>
        /// Fills rdtPortalDivision with the rows the pending-upload procedure returns for the given
        /// status. The table is passed by ref but never replaced, so rows land in the instance the
        /// caller supplied.
        /// </summary>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                // blnSuccess takes the lookup's result here, and later steps only ever set it to
                // false, so a false from GetConnectionString still reaches the return even when
                // rows are loaded afterwards.
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spxSelectPortalDivisionPendingUpload";
                objCmd.CommandText = strSQLStatement;
                // The enum travels as its underlying int, so the procedure compares numeric status
                // codes, and renumbering PortalRowStatus members changes which rows match.
                objCmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                objCmd.Connection = objConn;
                objConn.Open();
                // DataTable.Load adds to rows already in the table, so the zero-row check below
                // only means nothing was found when the caller passes an empty table.
                rdtPortalDivision.Load(objCmd.ExecuteReader());
                if (rdtPortalDivision.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
            }
            catch (SqlException)
            {
                blnSuccess = false;
                // throw; keeps the original stack trace, and a database error reaches the caller
                // as an exception rather than as a false return.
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
        /// Same flow and single status parameter as SelectRowsPendingUpload. Only the stored
        /// procedure differs, so any extra filtering happens inside
        /// spxSelectPortalDivisionPendingUploadWhereParentSent.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spxSelectPortalDivisionPendingUploadWhereParentSent";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtPortalDivision.Load(objCmd.ExecuteReader());
                if (rdtPortalDivision.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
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
        /// Narrows the pending-upload query to one company key in addition to the status.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(PortalRowStatus enmPortalRowStatus, long vlngWFKPortalCompany, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spxSelectPortalDivisionPendingUploadByWFKCompany";
                objCmd.CommandText = strSQLStatement;
                // The key is sent as BigInt to match the long argument, and SqlClient binds
                // stored-procedure parameters by name, so the order of the two Add calls does not
                // matter.
                objCmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vlngWFKPortalCompany;
                objCmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtPortalDivision.Load(objCmd.ExecuteReader());
                if (rdtPortalDivision.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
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
        /// The company key here is an int sent as SqlDbType.Int, unlike the long BigInt key in
        /// SelectRowsPendingUploadByWFKPortalCompany, so a caller holding a long must narrow it
        /// first.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            string LocalConnection = "";

            try
            {
                clsConnection objConnString = new clsConnection();
                blnSuccess = objConnString.GetConnectionString(ref LocalConnection);

                SqlConnection objConn = new SqlConnection(LocalConnection);

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spxSelectPortalDivisionPendingUploadByFKCompany";
                objCmd.CommandText = strSQLStatement;
                objCmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                objCmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                objCmd.Connection = objConn;
                objConn.Open();
                rdtPortalDivision.Load(objCmd.ExecuteReader());
                if (rdtPortalDivision.Rows.Count == 0) // There was no record so its a failure
                {
                    blnSuccess = false;
                }
                objConn.Close();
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
