using System;
using DORVAVO.Datasets.Extended;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    /// <summary>
    /// Read-only access to the payment summary view: it has select calls only and no insert, update
    /// or delete.
    /// </summary>
    public class clsDALPortalPayAEO
    {
    
                /// <summary>
        /// This procedure Selects PortalPayAEO table
        /// </summary>
        /// <param name="vintPK">integer</param>
        /// <param name="rdtPortalPayAEO">PortalPayAEO Datatable reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRow(int vintPK, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO) 
        {
            // Set false when the connection string lookup reports false or when no view rows are
            // found.
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 
            string strConnection = ""; //for error processing 
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spxSelectPortalPayAEO";
                cmdDB.CommandText = strSpName;

                // Create appropriate parameters
                cmdDB.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPortalPayAEO.Load(cmdDB.ExecuteReader());
                // Load adds to rows already in the table, so a caller that reuses a table must
                // clear it first or this check never fails.
                if (rdtPortalPayAEO.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                // A bare throw rethrows with the original stack trace kept.
                throw;
            }
            catch (Exception e) //throw back to the UI layer
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }
          /// <summary>
        /// This procedure Selects AEO  Data table collection
        /// </summary>
        /// <param name="rdtPortalPayAEO">PortalPay  Datatable reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRows(ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO) // pass in your stuff here
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spxSelectPortalPayAEOAll";
                cmdDB.CommandText = strSpName;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPortalPayAEO.Load(cmdDB.ExecuteReader());
                // An empty view returns false with no exception.
                if (rdtPortalPayAEO.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                throw ;
            }
            catch (Exception e) //throw back to the UI layer
            {
              
                blnRtn = false;
                throw ;
            }

            return blnRtn;

        }

        #region SelectByPay
        /// <summary>
        /// This procedure Selects AEO  Data table collection based on Pay Row
        /// </summary>
        /// <param name="rdtPortalPayAEO">PortalPay  Datatable reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRowByPay(int vintFK, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO) // pass in your stuff here
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spxSelectPortalPayAEOByPay";
                cmdDB.CommandText = strSpName;

                // Create appropriate parameters
                cmdDB.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPortalPayAEO.Load(cmdDB.ExecuteReader());
                // A pay with no detail rows in the view returns false, the same as a missing pay
                // key.
                if (rdtPortalPayAEO.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                throw;
            }
            catch (Exception e) //throw back to the UI layer
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;

        }
        #endregion    
    }
}
