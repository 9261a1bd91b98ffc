/*
 * Fills a stored-procedure SqlCommand with one named parameter per column of a QPortal transaction
 * row, for the insert and the update procedures. A column that holds DBNull is sent as a fixed
 * default: 0 for the Int columns and an empty string for the NVarChar ones. The caller builds the
 * command, and this method only adds to its Parameters collection. It returns true whenever it
 * returns at all, because every exception is rethrown.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALQPortalTransactionParameter
    {

        #region Public Instance Methods ("SetParameter" One only)
        #region SetParameter
        public bool SetParameter(ref SqlCommand rcmd,
        dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction,
        clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;
            try
            {

                // Only an update gets @lngPK, which is added before any other parameter. An insert
                // sends no key, so the key must come from the database.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK",
                        System.Data.SqlDbType.Int).Value = vdrQPortalTransaction.lngPKQPortalTransaction;
                }

                // Each column is tested with IsNull before its typed property is read, because
                // reading a typed property of a null column throws. A null here becomes 0, so the
                // procedure can't tell a stored null from a real 0.
                if (vdrQPortalTransaction.IsNull("lngenmWebAPIMethod")) { rcmd.Parameters.Add("@lngenmWebAPIMethod", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngenmWebAPIMethod", System.Data.SqlDbType.Int).Value = vdrQPortalTransaction.lngenmWebAPIMethod; }

                if (vdrQPortalTransaction.IsNull("strStatus")) { rcmd.Parameters.Add("@strStatus", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strStatus", System.Data.SqlDbType.NVarChar).Value = vdrQPortalTransaction.strStatus; }

                if (vdrQPortalTransaction.IsNull("strToken")) { rcmd.Parameters.Add("@strToken", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strToken", System.Data.SqlDbType.NVarChar).Value = vdrQPortalTransaction.strToken; }

                if (vdrQPortalTransaction.IsNull("strErrorCode")) { rcmd.Parameters.Add("@strErrorCode", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strErrorCode", System.Data.SqlDbType.NVarChar).Value = vdrQPortalTransaction.strErrorCode; }

                if (vdrQPortalTransaction.IsNull("strErrorMessage")) { rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NVarChar).Value = vdrQPortalTransaction.strErrorMessage; }

                if (vdrQPortalTransaction.IsNull("lngenmTransactionLocation")) { rcmd.Parameters.Add("@lngenmTransactionLocation", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngenmTransactionLocation", System.Data.SqlDbType.Int).Value = vdrQPortalTransaction.lngenmTransactionLocation; }

            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            // This is true on every path that reaches it, because both catch blocks rethrow.
            return blnIsSuccessful;
        }
        #endregion
        #endregion
    }
}
