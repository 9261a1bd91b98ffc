/*
 * Copies a batch number row into SQL command parameters for an insert or update, sending 0 or ""
 * in place of null columns. The key goes in only for an update.
 */
#region clsDALBatchNumberParameter

#region Using

using System;
using System.Data.SqlClient;
#endregion

namespace DORVAVO
{
    internal class clsDALBatchNumberParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
            Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean lblnResult = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrBatchNumber.lngPKBatchNumber;
                }
                // A null batch number is sent as 0, so a stored 0 cannot be told apart from a row
                // that had no value.
                if (vdrBatchNumber.IsNull("lngBatchNumber"))
                {
                    rcmd.Parameters.Add("@lngBatchNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBatchNumber", System.Data.SqlDbType.Int).Value = vdrBatchNumber.lngBatchNumber;
                }
                // A null default path is sent as an empty string.
                if (vdrBatchNumber.IsNull("strDefaultPath"))
                {
                    rcmd.Parameters.Add("@strDefaultPath", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDefaultPath", System.Data.SqlDbType.NVarChar).Value = vdrBatchNumber.strDefaultPath;
                }
            }
            catch (SqlException vobjBatchNumber)
            {
                // Rethrown, so false is never returned.
                lblnResult = false;
                throw vobjBatchNumber;
            }
            catch (Exception vobjBatchNumber)
            {
                lblnResult = false;
                throw vobjBatchNumber;
            }
            return lblnResult;
        }

    }
}
#endregion 
