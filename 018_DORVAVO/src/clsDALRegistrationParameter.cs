/*
 * Copies one registration row's values onto a stored-procedure command as named parameters, one
 * per column, so an insert or update command can be executed with them. Null columns are replaced
 * with an empty string, or with a default date for the expiry date, so every parameter added here
 * carries a value. The key parameter is added only when the operation is Update.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALRegistrationParameter
    {
        /// <summary>
        /// Appends to rcmd.Parameters rather than building a new command, so the command should
        /// arrive without parameters of these names. Returns true when all parameters are added;
        /// any error is rethrown rather than reported as false.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstRegistration.tblRegistrationRow vdrRegistration, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnResult = true;

            try
            {
                // Only Update sends @lngPK, taken from the row's key; any other operation, such as
                // Insert, gets no key parameter from this method.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrRegistration.lngPKRegistration;
                }
                
                // Each column is tested with IsNull before its typed property is read, because a
                // typed-dataset property throws on a DBNull value; a null name therefore reaches
                // the procedure as an empty string, not as NULL.
                if (vdrRegistration.IsNull("strRegistrationName")) { rcmd.Parameters.Add("@strRegistrationName", SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strRegistrationName", SqlDbType.NVarChar).Value = vdrRegistration.strRegistrationName; }

                if (vdrRegistration.IsNull("strRegistrationCompany")) { rcmd.Parameters.Add("@strRegistrationCompany", SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strRegistrationCompany", SqlDbType.NVarChar).Value = vdrRegistration.strRegistrationCompany; }

                if (vdrRegistration.IsNull("strRegistrationPINGroup1")) { rcmd.Parameters.Add("@strRegistrationPINGroup1", SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strRegistrationPINGroup1", SqlDbType.NVarChar).Value = vdrRegistration.strRegistrationPINGroup1; }

                if (vdrRegistration.IsNull("strRegistrationPINGroup2")) { rcmd.Parameters.Add("@strRegistrationPINGroup2", SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strRegistrationPINGroup2", SqlDbType.NVarChar).Value = vdrRegistration.strRegistrationPINGroup2; }

                if (vdrRegistration.IsNull("strRegistrationPINGroup3")) { rcmd.Parameters.Add("@strRegistrationPINGroup3", SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strRegistrationPINGroup3", SqlDbType.NVarChar).Value = vdrRegistration.strRegistrationPINGroup3; }

                if (vdrRegistration.IsNull("strRegistrationPINGroup4")) { rcmd.Parameters.Add("@strRegistrationPINGroup4", SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strRegistrationPINGroup4", SqlDbType.NVarChar).Value = vdrRegistration.strRegistrationPINGroup4; }

                // A null expiry date is sent as clsDefaultColumnValues.dtm_DEFAULT_VALUE instead
                // of DBNull, so the procedure always receives a DateTime here.
                if (vdrRegistration.IsNull("dtmLicenseExpiryDate")) { rcmd.Parameters.Add("@dtmLicenseExpiryDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE; }
                else { rcmd.Parameters.Add("@dtmLicenseExpiryDate", SqlDbType.DateTime).Value = vdrRegistration.dtmLicenseExpiryDate; }
                
            }
            catch (SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
    }
}
