/*
 * Reads portal PaySPP records into a typed vwPortalPaySPP table, either by primary key, by pay
 * foreign key, or all at once, each through its own stored procedure. Each method builds a new
 * connection from clsConnection, loads the reader into the caller's table, closes the connection
 * and returns false when the table is empty afterwards. Exceptions pass through unchanged by way
 * of a bare throw.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{

    /// <summary>
    /// This is a specialist class which returns portal PaySPP
    /// </summary>
    ///
    /// <lastupdated>
    ///     09/06/2020
    /// </lastupdated>
    public class clsDALPortalPaySPP
    {

        public bool SelectRow(int vintPK, ref dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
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

                strSP = "spxSelectPortalPaySPP";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                // The table passed by ref is filled in place through DataTable.Load rather than
                // replaced.
                rdtPortalPaySPP.Load(dcmd.ExecuteReader());

                if (rdtPortalPaySPP.Rows.Count == 0)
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


        public bool SelectRowByPay( 
            int vintFK,
            ref dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP
            )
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

                strSP = "spxSelectPortalPaySPPByPay";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPortalPaySPP.Load(dcmd.ExecuteReader());

                if (rdtPortalPaySPP.Rows.Count == 0)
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
        /// Loads every record from spxSelectPortalPaySPPAll with no parameters. An empty source
        /// table returns false rather than throwing.
        /// </summary>
        public bool SelectRows(ref dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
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

                strSP = "spxSelectPortalPaySPPAll";
                dcmd.CommandText = strSP;

                dcmd.Connection = dcnn;
                dcnn.Open();
                // Load adds to the table's existing contents, so a caller that wants only this
                // result should pass an empty table.
                rdtPortalPaySPP.Load(dcmd.ExecuteReader());

                if (rdtPortalPaySPP.Rows.Count == 0)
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
    }
}
