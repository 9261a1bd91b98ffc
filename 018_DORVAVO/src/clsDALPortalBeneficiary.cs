/*
 * Reads portal beneficiary rows through stored procedures and loads them into a typed
 * vwPortalBeneficiaryDataTable that the caller supplies. Each method builds its own connection
 * from the string clsConnection provides, runs one procedure, fills the caller's table with
 * DataTable.Load and then closes the connection. The bool result is false when the table holds no
 * rows after loading. Database and other errors reach the caller as exceptions rather than as
 * false.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using GalneRen;
using GalneRen.Portal;

using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    public class clsDALPortalBeneficiary
    {
        #region "Standard"
        /// <summary>
        /// Loads the row whose key equals vintPK through spxSelectPortalBeneficiary. The table is
        /// passed by ref but never reassigned, so rows land in the caller's own instance.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                // The return value starts as whatever GetConnectionString reports. After that,
                // only an empty table can change it, to false, so a false from this call carries
                // through even when rows are found.
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spxSelectPortalBeneficiary";
                objSQLCmd.CommandText = strStoredProc;
                // The procedure must declare a parameter named @lngPK, because stored procedure
                // parameters bind by name.
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                // Load merges incoming rows into whatever the table already holds, so the count
                // below covers the whole table. For example, a table passed in with 3 rows yields
                // true even if the key matched nothing.
                rdtPortalBeneficiary.Load(objSQLCmd.ExecuteReader());
                if (rdtPortalBeneficiary.Rows.Count == 0)
                {
                    blnOpSucceed = false;
                }
                objSQLCn.Close();
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }
        //3
        public bool SelectRows(ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            // SelectRows runs spxSelectPortalBeneficiaryAll with no parameters. False means the
            // table is still empty after loading, for example because the source holds no rows at
            // all.
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spxSelectPortalBeneficiaryAll";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                rdtPortalBeneficiary.Load(objSQLCmd.ExecuteReader());
                if (rdtPortalBeneficiary.Rows.Count == 0)
                {
                    blnOpSucceed = false;
                }
                objSQLCn.Close();
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }
        #endregion

        #region "Specific"
        public bool SelectRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spxSelectPortalBeneficiaryPendingUpload";
                // Adding the parameter before CommandText is set makes no difference, since
                // binding happens only when the command executes.
                objSQLCmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                rdtPortalBeneficiary.Load(objSQLCmd.ExecuteReader());
                if (rdtPortalBeneficiary.Rows.Count == 0)
                {
                    blnOpSucceed = false;
                }
                objSQLCn.Close();
            }
            catch (SqlException)
            {
                blnOpSucceed = false;
                // The bare throw passes the original exception, with its stack trace, on to the
                // caller.
                throw;
            }
            catch (Exception)
            {
                blnOpSucceed = false;
                throw;
            }
            return blnOpSucceed;
        }
        #endregion
    }
}
