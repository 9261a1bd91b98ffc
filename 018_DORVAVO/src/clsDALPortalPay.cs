/*
 * Reads pay records for the portal from SQL Server through stored procedures and fills typed
 * tables that the caller supplies. Each public method follows one pattern: get a connection string
 * from clsConnection, open a SqlConnection, run one procedure with integer parameters, Load the
 * reader into the table passed by ref, and return false when that table holds no rows afterwards.
 * SelectPortalPayByEmployee is the one multi-step method: it loads an employee's closed pays, then
 * uses the key of the first pay to fill nine child tables of the same dataset over the same open
 * connection. Caught exceptions are always rethrown, so a false result comes from an empty table
 * or a failed connection-string lookup, never from a swallowed error. No state is kept between
 * calls, and each call opens and disposes its own connection.
 */
using System;
using System.Data;
using DORVAVO.Datasets.Multitables;
using System.Data.SqlClient;
using GalneRen.Portal.Enums;
using GalneRen.Payroll.Enums;
using vwPortalPayDataTable = DORVAVO.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable;
namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so instances carry no state and methods can be called in any order; every
    /// method creates its own clsConnection and SqlConnection.
    /// </summary>
    public class clsDALPortalPay
    {
        /// <summary>
        /// Fills the pay table of the dataset for one employee, then fills the child tables for the
        /// first pay row found. It returns false when no pay row is loaded or the connection string
        /// lookup fails, and true otherwise. rdstxPortalPay must already be a constructed dataset,
        /// because its tables are loaded in place rather than replaced.
        /// </summary>
        public bool SelectPortalPayByEmployee(int vlngFKEmployee, ref dstxPortalPay rdstxPortalPay)
        {
            bool blnRetValue = true;
            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                // A false from GetConnectionString carries through to the return value, since
                // later steps only ever set blnRetValue to false and never back to true.
                blnRetValue = clsConnection.GetConnectionString(ref    strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The procedure is called with the employee key under the generic parameter name
                // @lngFK, so the name must match the procedure's declaration exactly.
                strProcName = "spxSelectByFKForPayByEmployeeWhereClosed";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vlngFKEmployee;
                cmd.Connection = conn;
                conn.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds, so a
                // table passed in with rows keeps them and the count check below sees them too.
                rdstxPortalPay.tblPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                // No pay rows means there is no pay key to query the child tables with, so they
                // are left untouched.
                if (rdstxPortalPay.tblPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                else
                {

                    // Only the first row drives the child queries. For example, if employee 42 has
                    // closed pays with keys 1001 and 1002 and 1001 is in Rows[0], every child
                    // procedure below receives @lngFK = 1001 and the rows for pay 1002 get no
                    // child data.
                    dstxPortalPay.tblPortalPayRow drw = (dstxPortalPay.tblPortalPayRow)(rdstxPortalPay.tblPortalPay.Rows[0]);

                    // Each child query needs a new SqlCommand because the parameter collection is
                    // per command. The same open connection is reused, so each reader must be
                    // finished before the next ExecuteReader runs on it.
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPayNIByPay";
                    cmd.CommandText = strProcName;
                    // The child procedures are keyed by the pay's primary key, not by the employee
                    // key that was passed in.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    // An empty result from any child procedure still leaves blnRetValue true,
                    // because only the parent pay table's row count decides the return value.
                    rdstxPortalPay.tblPortalPayNI.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPayAdditionDeductionByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPayAdditionDeduction.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPayHolidayByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPayHoliday.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPayPensionFundByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPayPensionFund.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPaySAPByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPaySAP.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPaySickByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPaySick.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPaySMPByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPaySMP.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPaySPPByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    rdstxPortalPay.tblPortalPaySPP.Load((IDataReader)(cmd.ExecuteReader()));
                    cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strProcName = "spSelectByFKForPaySharedPLByPay";
                    cmd.CommandText = strProcName;
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = drw.lngPKPay;
                    cmd.Connection = conn;
                    // This is the last of the nine child loads. A new child table needs the same
                    // four steps here and a matching table in the dataset.
                    rdstxPortalPay.tblPortalPaySharedPL.Load((IDataReader)(cmd.ExecuteReader()));                   

                }
                // The using block also closes and disposes the connection if an exception leaves
                // this block early.
                conn.Close();
                }
            } catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;

            } catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;

            }
            return blnRetValue;
        }

        /// <summary>
        /// Loads one pay view row by its primary key into rdtPortalPay. It returns false when the
        /// table is empty after the load or the connection string lookup fails.
        /// </summary>
        public bool SelectRow(int vintPK, ref vwPortalPayDataTable rdtPortalPay)
        {
           
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPay";
                cmd.CommandText = strProcName;
                // The key goes in as @lngPK, while the other single-key lookups in this class use
                // @lngFK, so each procedure's own parameter name has to be kept.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = conn;
                conn.Open();
                // If the table already holds rows, this lookup adds to them, and a key that is not
                // found still returns true.
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                // A bare throw keeps the original stack trace of the exception for the caller.
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }
         /// <summary>
         /// Loads the pay view rows whose portal status matches enmPortalRowStatus, across all
         /// companies and employees.
         /// </summary>
         public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPayPendingUpload";
                cmd.CommandText = strProcName;
                // The enum is sent as its integer value, so the procedure compares numbers and the
                // numbering of PortalRowStatus must match the values stored in the database.
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }

        public bool SelectRowsPendingUploadWhereParentSentByCompany(int lngPKCompany, PortalRowStatus enmPortalRowStatus, ref vwPortalPayDataTable rdstxPortalPay)
        {

            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Which parent rows count as sent is decided inside the procedure. This method
                // only passes the status and the company key.
                strProcName = "spxSelectPortalPayPendingUploadWhereParentSentByCompany";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                // Stored procedure parameters are bound by name, so adding status before company
                // does not need to match the procedure's declaration order.
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = lngPKCompany;
                cmd.Connection = conn;
                conn.Open();
                rdstxPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdstxPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }


        /// <summary>
        /// Loads pay view rows with the given portal status through the procedure that also checks
        /// the parent row's state, with no company filter.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The result depends entirely on this procedure's filter, so a change to the
                // procedure changes what this method returns while the method itself stays the
                // same.
                strProcName = "spxSelectPortalPayPendingUploadWhereParentSent";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmd.Connection = conn;
                conn.Open();
                rdstxPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdstxPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }

         /// <summary>
         /// Loads pay view rows with the given status for one company. The status comes before the
         /// company key here, while SelectRowsPendingUploadWhereParentSentByCompany takes them the
         /// other way round, so callers must mind the argument order.
         /// </summary>
         public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPayPendingUploadByCompany";
                cmd.CommandText = strProcName;
                // Both values are plain ints, so a swapped company key and status value would
                // compile and silently query the wrong rows.
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }

        /// <summary>
        /// Narrows the pending rows to one company, one tax period and one pay frequency, so all
        /// four filters must agree for a row to load.
        /// </summary>
        public bool SelectRowsPendingUploadByCompanyAndTaxPeriod(PortalRowStatus enmPortalRowStatus, int lngFKCompany, int intTaxPeriod, PayFrequency enmPayFrequency, ref vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPayPendingUploadByCompanyAndTaxPeriod";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = lngFKCompany;
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                // The int tax period is passed unchanged under the name @lngTaxPeriod, so the
                // number the caller gives is the number the procedure filters on.
                cmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = intTaxPeriod;
                // Like the status, the pay frequency is sent as its enum integer, so
                // PayFrequency's numbering must match the stored values.
                cmd.Parameters.Add("@lngenmPayFrequency", SqlDbType.Int).Value = (int)enmPayFrequency;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }


          /// <summary>
          /// Loads pay view rows with the given status for one employee. It returns false when none
          /// are found or the connection string lookup fails.
          /// </summary>
          public bool SelectRowsPendingUploadByEmployee(PortalRowStatus enmPortalRowStatus, int vlngFKEmployee, ref vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPayPendingUploadByEmployee";
                cmd.CommandText = strProcName;
                // The employee key here goes in under the name @lngFKEmployee, unlike
                // SelectPortalPayByEmployee, which sends its employee key as @lngFK.
                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }

        /// <summary>
        /// Loads pay view rows with the given status for one section, using the same pattern as the
        /// company and employee variants.
        /// </summary>
        public bool SelectPortalPayPendingUploadBySection(PortalRowStatus enmPortalRowStatus, int vlngFKSection, ref vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spxSelectPortalPayPendingUploadBySection";
                cmd.CommandText = strProcName;
                // The section key is the only scoping filter here, so rows from any company in
                // that section are returned if the procedure allows it.
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vlngFKSection;
                cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            return blnRetValue;
        }


         /// <summary>
         /// Loads every row that spxSelectPortalPayAll returns, with no parameters. It returns
         /// false only when the table ends up empty or the connection string lookup fails.
         /// </summary>
         public bool SelectRows(ref vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRetValue = true;

            string strProcName = "";
    string strConnection = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // With no parameters to add, the command only needs its name and connection before
                // it runs.
                strProcName = "spxSelectPortalPayAll";
                cmd.CommandText = strProcName;
               
                cmd.Connection = conn;
                conn.Open();
                // The whole result set is read into memory in one call, so the table's size grows
                // with the number of pay rows in the view.
                rdtPortalPay.Load((IDataReader)(cmd.ExecuteReader()));
                if (rdtPortalPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                conn.Close();
                }
            } catch (System.Data.SqlClient.SqlException)
            {
                blnRetValue = false;
                throw;

            } catch (Exception)
            {
                blnRetValue = false;
                throw;

            }
            // As in the other methods, true means the table holds at least one row. It does not
            // mean this call added any rows.
            return blnRetValue;
        }
    }
}
