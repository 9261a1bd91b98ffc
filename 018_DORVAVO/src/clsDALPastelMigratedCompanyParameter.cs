/*
 * Fills a stored-procedure SqlCommand with the parameters for one migrated company row: the link
 * to a company through lngFKCompany, the company name and three reference strings. Null columns
 * are sent as 0 or an empty string, never DBNull. @lngPK joins the set only for updates.
 * Exceptions are rethrown, so the method either returns true or throws.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds parameter for tblPastelMigratedCompany table
    /// </summary>
    internal class clsDALPastelMigratedCompanyParameter
    {
        /// <summary>
        /// Sets all the dataparameters and returns the command
        /// </summary>
        /// <param name="rcmd"></param>
        /// <param name="vdrPastelMigratedCompany"></param>
        /// <param name="venmSQLOperation"></param>
        /// <returns></returns>
        public bool SetParameter(ref SqlCommand rcmd, dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSetOK = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so an update row with a null key
                    // throws here rather than sending 0.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPastelMigratedCompany.lngPKPastelMigratedCompany;
                }

                // A null company link is sent as 0 rather than DBNull, using the same
                // IsNull-before-read order as every column below.
                if (vdrPastelMigratedCompany.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {

                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrPastelMigratedCompany.lngFKCompany;
                }

                if (vdrPastelMigratedCompany.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = vdrPastelMigratedCompany.strCompanyName;
                }

                // The three reference columns default to an empty string independently. A row with
                // only strPAYESchemeRef set sends two empty strings plus that one value.
                if (vdrPastelMigratedCompany.IsNull("strAccountsOfficeRef"))
                {
                    rcmd.Parameters.Add("@strAccountsOfficeRef", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strAccountsOfficeRef", System.Data.SqlDbType.NVarChar).Value = vdrPastelMigratedCompany.strAccountsOfficeRef;
                }

                if (vdrPastelMigratedCompany.IsNull("strTaxDistrictNo"))
                {
                    rcmd.Parameters.Add("@strTaxDistrictNo", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strTaxDistrictNo", System.Data.SqlDbType.NVarChar).Value = vdrPastelMigratedCompany.strTaxDistrictNo;
                }

                if (vdrPastelMigratedCompany.IsNull("strPAYESchemeRef"))
                {
                    rcmd.Parameters.Add("@strPAYESchemeRef", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strPAYESchemeRef", System.Data.SqlDbType.NVarChar).Value = vdrPastelMigratedCompany.strPAYESchemeRef;
                }
            }
            catch (SqlException exception)
            {
                blnSetOK = false;

                throw exception;
            }
            catch (Exception exception)
            {
                blnSetOK = false;

                throw exception;
            }

            return blnSetOK;
        }
    }
}
