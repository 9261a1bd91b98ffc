/*
 * Runs stored procedures and loads their results into typed DataTables that the caller passes in.
 * Two methods fill the extended PortalEOYTotal view, either one row by key or every row. Four fill
 * the PortalLocation view with rows for a given portal row status, optionally narrowed by a
 * parent-sent condition, an int company key or a 64-bit company key. Each method repeats one
 * sequence: get the connection string from clsConnection, build a stored-procedure SqlCommand, add
 * named parameters, open the connection, load the reader into the table, then close. No state is
 * kept between calls, and each call makes its own connection and command.
 */
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Provides access to select the extended view of PortalEOYTotal.
    /// <para>All model objects returned from this data layer class 
    /// are encapsulated in an application specific data access layer 
    /// class.</para>
    /// </summary>    
    public class clsDALPortalLocation
    {
        #region Public methods

        /// <summary>
        /// Returns a single PortalEOYTotal object.
        /// </summary>    
        /// <param name="vintPK">The row record identifier.</param>
        /// <param name="rdtPortalEOYTotal">The result set as a 
        /// PortalEOYTotal datatable.</param>    
        /// <returns>A boolean indicating success or otherwise.</returns>    
        public bool SelectRow(int vintPK, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool lflgSuccess = true;
            string lstrSQL = "";
            string lstrConn = "";

            try
            {
                clsConnection lclsConnection = new clsConnection();
                // The result of the connection-string lookup becomes the starting return value.
                // Later steps only ever set it to false, so a false here is still returned even
                // when rows load.
                lflgSuccess = lclsConnection.GetConnectionString(ref lstrConn);
                SqlConnection lcnn = new SqlConnection(lstrConn);
                SqlCommand lcmd = new SqlCommand();

                // Set the command object type
                lcmd.CommandType = CommandType.StoredProcedure;

                // Name the required stored procedure
                lstrSQL = "spxSelectPortalEOYTotal";
                lcmd.CommandText = lstrSQL;

                // Set the parameter values
                lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                // The command only runs against this connection after Open below, so the
                // connection must be assigned before ExecuteReader is called.
                lcmd.Connection = lcnn;

                lcnn.Open();
                // DataTable.Load adds the reader's rows to whatever the caller's table already
                // holds, merging rows that match on a primary key if the table defines one. Rows
                // already in the table therefore stay next to the loaded one.
                rdtPortalEOYTotal.Load(lcmd.ExecuteReader());

                // The count covers the whole table, not just rows from this call. A key with no
                // match, for example vintPK = 0, returns false only if the table started empty.
                if (rdtPortalEOYTotal.Rows.Count == 0)
                {
                    // We want to indicate failure
                    lflgSuccess = false;
                }

                lcnn.Close();
            }

            catch (SqlException)
            {
                lflgSuccess = false;
                // The caller gets the exception rather than a false return value. A bare throw
                // keeps the original stack trace.
                throw;
            }

            catch (Exception)
            {
                lflgSuccess = false;
                throw;
            }

            // Returns true only when the connection-string lookup reported success and the table
            // ends up with at least one row.
            return lflgSuccess;
        }

        /// <summary>
        /// Returns a DataTable of all PortalEOYTotals.
        /// </summary>    
        /// <param name="rdtPortalEOYTotal">The result set as a 
        /// PortalEOYTotal datatable.</param>    
        /// <returns>A boolean indicating success or otherwise.</returns>    
        public bool SelectRows(ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool lflgSuccess = true;
            string lstrSQL = "";
            string lstrConn = "";

            try
            {
                clsConnection lclsConnection = new clsConnection();
                lflgSuccess = lclsConnection.GetConnectionString(ref lstrConn);
                SqlConnection lcnn = new SqlConnection(lstrConn);
                SqlCommand lcmd = new SqlCommand();

                // Set the command object type
                lcmd.CommandType = CommandType.StoredProcedure;

                // Name the required stored procedure
                lstrSQL = "spxSelectPortalEOYTotalAll";
                // No parameters are added, so the procedure name alone decides which rows come
                // back.
                lcmd.CommandText = lstrSQL;

                lcmd.Connection = lcnn;

                lcnn.Open();
                rdtPortalEOYTotal.Load(lcmd.ExecuteReader());

                // An empty view gives a false return rather than an exception. The value alone
                // cannot tell this case apart from a false connection-string lookup.
                if (rdtPortalEOYTotal.Rows.Count == 0)
                {
                    // We want to indicate failure
                    lflgSuccess = false;
                }

                lcnn.Close();
            }

            catch (SqlException)
            {
                lflgSuccess = false;
                throw;
            }

            catch (Exception)
            {
                lflgSuccess = false;
                throw;
            }

            return lflgSuccess;
        }
        public bool SelectRowsPendingUpload(
            PortalRowStatus enmPortalRowStatus,
            ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool lflgSuccess = true;
            string lstrSQL = "";
            string lstrConn = "";

            try
            {
                clsConnection lclsConnection = new clsConnection();
                lflgSuccess = lclsConnection.GetConnectionString(ref lstrConn);
                SqlConnection lcnn = new SqlConnection(lstrConn);
                SqlCommand lcmd = new SqlCommand();

                // Set the command object type
                lcmd.CommandType = CommandType.StoredProcedure;

                // Name the required stored procedure
                lstrSQL = "spxSelectPortalLocationPendingUpload";
                lcmd.CommandText = lstrSQL;

                // Set the parameter values
                lcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                // Only the status parameter is added, so the stored procedure must take no other
                // required parameters.
                lcmd.Connection = lcnn;

                lcnn.Open();
                rdtPortalLocation.Load(lcmd.ExecuteReader());

                if (rdtPortalLocation.Rows.Count == 0)
                {
                    // We want to indicate failure
                    lflgSuccess = false;
                }

                // Close is reached only when loading succeeds. The empty-result case still reaches
                // it, because that case sets the flag instead of throwing.
                lcnn.Close();
            }

            catch (SqlException)
            {
                lflgSuccess = false;
                throw;
            }

            catch (Exception)
            {
                lflgSuccess = false;
                throw;
            }

            return lflgSuccess;
        }
        /// <summary>
        /// Follows the same steps as SelectRowsPendingUpload and differs only in the procedure
        /// name, which adds a parent-sent condition. Any filtering on the parent happens inside the
        /// database.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(
            PortalRowStatus enmPortalRowStatus,
            ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool lflgSuccess = true;
            string lstrSQL = "";
            string lstrConn = "";

            try
            {
                clsConnection lclsConnection = new clsConnection();
                lflgSuccess = lclsConnection.GetConnectionString(ref lstrConn);
                SqlConnection lcnn = new SqlConnection(lstrConn);
                SqlCommand lcmd = new SqlCommand();

                // Set the command object type
                lcmd.CommandType = CommandType.StoredProcedure;

                // Name the required stored procedure
                lstrSQL = "spxSelectPortalLocationPendingUploadWhereParentSent";
                lcmd.CommandText = lstrSQL;

                // Set the parameter values
                lcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                lcmd.Connection = lcnn;

                lcnn.Open();
                rdtPortalLocation.Load(lcmd.ExecuteReader());

                if (rdtPortalLocation.Rows.Count == 0)
                {
                    // We want to indicate failure
                    lflgSuccess = false;
                }

                lcnn.Close();
            }

            catch (SqlException)
            {
                lflgSuccess = false;
                throw;
            }

            catch (Exception)
            {
                lflgSuccess = false;
                throw;
            }

            return lflgSuccess;
        }
        /// <summary>
        /// Narrows the pending-upload query to one company by its int key. Both parameters are
        /// named, so the order in which they are added does not change how the stored procedure
        /// binds them.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(
            PortalRowStatus enmPortalRowStatus,
            int vlngFKCompany,
            ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool lflgSuccess = true;
            string lstrSQL = "";
            string lstrConn = "";

            try
            {
                clsConnection lclsConnection = new clsConnection();
                lflgSuccess = lclsConnection.GetConnectionString(ref lstrConn);
                SqlConnection lcnn = new SqlConnection(lstrConn);
                SqlCommand lcmd = new SqlCommand();

                // Set the command object type
                lcmd.CommandType = CommandType.StoredProcedure;

                // Name the required stored procedure
                lstrSQL = "spxSelectPortalLocationPendingUploadByFKCompany";
                lcmd.CommandText = lstrSQL;

                // Set the parameter values
                lcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                lcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                lcmd.Connection = lcnn;

                lcnn.Open();
                // Rows for the company are added to any rows already in the table, so loading two
                // companies into one table in turn gives their combined rows.
                rdtPortalLocation.Load(lcmd.ExecuteReader());

                if (rdtPortalLocation.Rows.Count == 0)
                {
                    // We want to indicate failure
                    lflgSuccess = false;
                }

                lcnn.Close();
            }

            catch (SqlException)
            {
                lflgSuccess = false;
                throw;
            }

            catch (Exception)
            {
                lflgSuccess = false;
                throw;
            }

            return lflgSuccess;
        }
        /// <summary>
        /// Takes the company key as a long and sends it as SqlDbType.BigInt, unlike the Int key in
        /// SelectRowsPendingUploadByCompany. Values outside the int range therefore reach the
        /// procedure unchanged.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(
            PortalRowStatus enmPortalRowStatus,
            long vlngWFKPortalCompany,
            ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool lflgSuccess = true;
            string lstrSQL = "";
            string lstrConn = "";

            try
            {
                clsConnection lclsConnection = new clsConnection();
                lflgSuccess = lclsConnection.GetConnectionString(ref lstrConn);
                SqlConnection lcnn = new SqlConnection(lstrConn);
                SqlCommand lcmd = new SqlCommand();

                // Set the command object type
                lcmd.CommandType = CommandType.StoredProcedure;

                // Name the required stored procedure
                lstrSQL = "spxSelectPortalLocationPendingUploadByWFKCompany";
                lcmd.CommandText = lstrSQL;

                // Set the parameter values
                lcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vlngWFKPortalCompany;
                // The status is cast to int here as in the other pending-upload methods, so only
                // the company key uses the wider type.
                lcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                lcmd.Connection = lcnn;

                lcnn.Open();
                rdtPortalLocation.Load(lcmd.ExecuteReader());

                // A company with no pending rows gives false, the same as a failed
                // connection-string lookup. Check the table's row count to tell the two apart.
                if (rdtPortalLocation.Rows.Count == 0)
                {
                    // We want to indicate failure
                    lflgSuccess = false;
                }

                lcnn.Close();
            }

            catch (SqlException)
            {
                lflgSuccess = false;
                throw;
            }

            catch (Exception)
            {
                lflgSuccess = false;
                throw;
            }

            // Returns true only when the connection-string lookup succeeded and the table holds at
            // least one row after loading.
            return lflgSuccess;
        }

        #endregion
    }
}
