using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the portal web-key update procedures from a typed row (columns as the
    /// database upgrade creates tblTempWPKUpdate).
    /// </summary>
    internal class clsDALTempWPKUpdateParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempWPKUpdate.lngPKTempWPKUpdate;
                }
                if (vdrTempWPKUpdate.IsNull("lngLocalPrimaryKey")) rcmd.Parameters.Add("@lngLocalPrimaryKey", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngLocalPrimaryKey", SqlDbType.Int).Value = vdrTempWPKUpdate.lngLocalPrimaryKey;
                if (vdrTempWPKUpdate.IsNull("lngWebPrimaryKey")) rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.Int).Value = vdrTempWPKUpdate.lngWebPrimaryKey;
                if (vdrTempWPKUpdate.IsNull("lngenmProcessState")) rcmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = vdrTempWPKUpdate.lngenmProcessState;
                if (vdrTempWPKUpdate.IsNull("strEntityName")) rcmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = vdrTempWPKUpdate.strEntityName;
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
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
