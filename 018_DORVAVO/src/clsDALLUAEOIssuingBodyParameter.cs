/*
 * Copies one AEO issuing body row into the parameters of a caller's SQL command before an insert
 * or update runs. The key parameter is added only for updates, and a null name column is sent as
 * an empty string, so the command gets a non-null name.
 */
#region

using System;
using System.Data.SqlClient;
using DORVAVO;

#endregion

namespace DORVAVO
{
    internal class clsDALLUAEOIssuingBodyParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucc = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrLUAEOIssuingBody.lngPKLUAEOIssuingBody;
                }
                // IsNull is checked first because the typed row's getter throws when the column
                // holds DBNull.
                if (vdrLUAEOIssuingBody.IsNull("strAEOIssuingBody"))
                {
                    rcmd.Parameters.Add("@strAEOIssuingBody", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAEOIssuingBody", System.Data.SqlDbType.NVarChar).Value = vdrLUAEOIssuingBody.strAEOIssuingBody;
                }
            }
            catch (SqlException e)
            {
                blnSucc = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucc = false;
                throw e;
            }
            return blnSucc;
        }
    }
}
