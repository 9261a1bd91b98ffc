/*
 * Adds one NI code lookup row's values as parameters on a caller-supplied SQL command. The key
 * parameter @lngPK comes first and only for an Update. Then each data column is added, with a
 * default standing in for any null column. The command object the caller holds gains these
 * parameters directly.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    class clsDALLUNICodeParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUNICode.tblLUNICodeRow vdrLUNICode, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {

                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUNICode.lngPKLUNICode;
                }
		
		      // If the sort order is null, the parameter is still added, with the value 0.
		      if (!vdrLUNICode.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUNICode.lngSortOrder;
                }else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                
                // A null modifiable flag is sent as false rather than omitted.
                if (!vdrLUNICode.IsNull("blnModifiable"))
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLUNICode.blnModifiable;
                }else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                
                if (!vdrLUNICode.IsNull("strNICode"))
                {
                    rcmd.Parameters.Add("@strNICode", SqlDbType.NVarChar).Value = vdrLUNICode.strNICode;
                }else
                {
                    // An empty string replaces a null NI code, so @strNICode never carries a
                    // database null.
                    rcmd.Parameters.Add("@strNICode", SqlDbType.NVarChar).Value = "";
                }


            }
            catch (SqlException sqlSQLE)
            {
                // Any failure is rethrown, so the caller sees the exception rather than a false
                // result.
                blnSuccess = false;
                throw sqlSQLE;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

    }
}
