/*
 * Reads pay holiday rows from the database into a typed view table that the caller supplies. Each
 * of the three methods follows the same path: it fetches a connection string from clsConnection,
 * opens a SqlConnection inside a using block, runs one stored procedure and loads the reader into
 * the caller's table. The boolean result reports whether the table ended up holding any rows,
 * while database and other errors are rethrown to the caller. No state is shared between calls,
 * and each call opens and releases its own connection.
 */
using DORVAVO;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{

    public class clsDALPortalPayHoliday
    {

        public bool SelectRow(int vintPK, ref Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                // The result of GetConnectionString is kept in blnSuccess and is never set back to
                // true later. If it reports false, the method returns false even when rows do
                // load.
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                using (SqlConnection objConn = new SqlConnection(strDatabaseConnectionString))
                {
                    SqlCommand objComm = new SqlCommand();
                    objComm.CommandType = CommandType.StoredProcedure;

                    strProcName = "spxSelectPortalPayHoliday";
                    objComm.CommandText = strProcName;
                    objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    objComm.Connection = objConn;
                    objConn.Open();
                    // DataTable.Load adds the reader's rows to whatever the table already holds,
                    // so the count below covers rows from earlier calls too. It drops to zero only
                    // if the table was empty before the call and the procedure returned nothing.
                    rdtPortalPayHoliday.Load(objComm.ExecuteReader());
                    if (rdtPortalPayHoliday.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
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

        public bool SelectRowByPay(int vintFK, ref Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                using (SqlConnection objConn = new SqlConnection(strDatabaseConnectionString))
                {
                    SqlCommand objComm = new SqlCommand();
                    objComm.CommandType = CommandType.StoredProcedure;

                    strProcName = "spxSelectPortalPayHolidayByPay";
                    objComm.CommandText = strProcName;
                    objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objComm.Connection = objConn;
                    objConn.Open();
                    rdtPortalPayHoliday.Load(objComm.ExecuteReader());
                    if (rdtPortalPayHoliday.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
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
        /// Takes no filter: it loads every row spxSelectPortalPayHolidayAll returns, and returns
        /// false only when the table is still empty afterwards or the connection string lookup
        /// reports false.
        /// </summary>
        public bool SelectRows(ref Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool blnSuccess = true;
            String strProcName = "";
            try
            {
                clsConnection deConnection = new clsConnection();
                String strDatabaseConnectionString = "";
                blnSuccess = deConnection.GetConnectionString(ref strDatabaseConnectionString);
                using (SqlConnection objConn = new SqlConnection(strDatabaseConnectionString))
                {
                    SqlCommand objComm = new SqlCommand();
                    objComm.CommandType = CommandType.StoredProcedure;

                    strProcName = "spxSelectPortalPayHolidayAll";
                    objComm.CommandText = strProcName;
                    objComm.Connection = objConn;
                    objConn.Open();
                    rdtPortalPayHoliday.Load(objComm.ExecuteReader());
                    if (rdtPortalPayHoliday.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                    objConn.Close();
                }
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
