/*
 * Reads employee rows from a view into a typed table that the caller passes in. Rows can be
 * selected by key, all at once, by status, or by status combined with a company or section key.
 * Each method takes the connection string from clsConnection and opens a connection for that one
 * call. It wraps the load in try/finally so the connection closes on every path and returns false
 * when the table is empty. Every caught exception is rethrown to the caller.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
    public class clsDALPortalEmployee
    {
        public bool SelectRow(int vintPK, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spxSelectPortalEmployee";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // PK parameter
                cmdInsightnet.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    // Load adds to rows already in rdtPortalEmployee, so the count below includes
                    // any earlier contents of the table.
                    rdtPortalEmployee.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalEmployee.Rows.Count == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    // Closing in finally releases the connection even when Load throws, before the
                    // outer catch rethrows.
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Loads every employee row from the all-rows procedure, with no parameters; false when the
        /// table is empty.
        /// </summary>
        public bool SelectRows(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spxSelectPortalEmployeeAll";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    rdtPortalEmployee.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalEmployee.Rows.Count == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Loads employees whose status matches enmPortalRowStatus; false when nothing was loaded.
        /// </summary>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnReturn = true;
            string strSQLSprocName = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                blnReturn = clsConnectionObject.GetConnectionString(ref strConnection);
                SqlConnection cnnInsightnet = new SqlConnection(strConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                strSQLSprocName = "spxSelectPortalEmployeePendingUpload";

                // Value receives the enum itself rather than a cast int; the parameter's type is
                // fixed by SqlDbType.Int.
                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = enmPortalRowStatus;

                // CommandText is set after the parameter is added; only the command's state at
                // ExecuteReader matters, so this order has no effect.
                cmdInsightnet.CommandText = strSQLSprocName;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    rdtPortalEmployee.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalEmployee.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch(Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        public bool SelectRowsByCompany(PortalRowStatus enmPortalRowStatus, int vintPKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnReturn = true;
            string strSQLSprocName = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                blnReturn = clsConnectionObject.GetConnectionString(ref strConnection);
                SqlConnection cnnInsightnet = new SqlConnection(strConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                strSQLSprocName = "spxSelectPortalEmployeeByCompany";
                cmdInsightnet.CommandText = strSQLSprocName;

                //PK parameter
                cmdInsightnet.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPKCompany;
                // The status enum is cast to int here, matching the Int parameter type.
                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    rdtPortalEmployee.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalEmployee.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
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
            return blnReturn;
        }

        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnReturn = true;
            string strSQLSprocName = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                blnReturn = clsConnectionObject.GetConnectionString(ref strConnection);
                SqlConnection cnnInsightnet = new SqlConnection(strConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                strSQLSprocName = "spxSelectPortalEmployeePendingUploadByCompany";
                cmdInsightnet.CommandText = strSQLSprocName;

                //FK parameter
                cmdInsightnet.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    // An empty result returns false; the same holds when the company key matches
                    // no employees at all.
                    rdtPortalEmployee.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalEmployee.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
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
            return blnReturn;
        }

        public bool SelectRowsPendingUploadBySection(PortalRowStatus enmPortalRowStatus, int vlngFKSection, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnReturn = true;
            string strSQLSprocName = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                blnReturn = clsConnectionObject.GetConnectionString(ref strConnection);
                SqlConnection cnnInsightnet = new SqlConnection(strConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                strSQLSprocName = "spxSelectPortalEmployeePendingUploadBySection";
                cmdInsightnet.CommandText = strSQLSprocName;

                //FK parameter
                cmdInsightnet.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vlngFKSection;
                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    rdtPortalEmployee.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalEmployee.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                }
                finally
                {
                    // The connection is closed here on every path, including when Load throws.
                    cnnInsightnet.Close();
                }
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
            return blnReturn;
        }
    }
}
