/*
 * Fills the parameters of a stored-procedure command the caller built from one sync row, for both
 * insert and update. A null column is replaced by 0 or an empty string, so every column parameter
 * gets a concrete value. The key parameter @lngPK is added only when the operation is Update.
 */
using System;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    class clsDALTempSyncParameter
    {
        public Boolean SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, DORVAVO.Datasets.Standard.dstTempSync.tblTempSyncRow vdrTempSync, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean bolIsSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempSync.lngPKTempSync;

                // lngWebPrimaryKey is sent as BigInt while the other numeric columns go as Int. A
                // null becomes 0, which the procedure cannot tell apart from a stored 0.
                if (vdrTempSync.IsNull("lngWebPrimaryKey") == true)
                    rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.BigInt).Value = vdrTempSync.lngWebPrimaryKey;
                if (vdrTempSync.IsNull("lngLocalPrimaryKey") == true)
                    rcmd.Parameters.Add("@lngLocalPrimaryKey", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngLocalPrimaryKey", SqlDbType.Int).Value = vdrTempSync.lngLocalPrimaryKey;
                // The enum-named columns are passed as plain ints, with null mapped to 0 like the
                // other numeric columns.
                if (vdrTempSync.IsNull("lngenmOperation") == true)
                    rcmd.Parameters.Add("@lngenmOperation", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngenmOperation", SqlDbType.Int).Value = vdrTempSync.lngenmOperation;
                if (vdrTempSync.IsNull("lngenmPortalRowStatus") == true)
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrTempSync.lngenmPortalRowStatus;
                if (vdrTempSync.IsNull("strEntityName") == true)
                    rcmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = vdrTempSync.strEntityName;
                if (vdrTempSync.IsNull("lngWFKCompany") == true)
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = vdrTempSync.lngWFKCompany;
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (System.Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
            // Only true ever reaches this return, because each failure leaves through a rethrow
            // above.
            return bolIsSuccess;
        }
    }
}
