using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the portal new-record import procedures from a typed row (columns as the
    /// database upgrade creates tblTempNewRecord).
    /// </summary>
    internal class clsDALTempNewRecordParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempNewRecord.lngPKTempNewRecord;
                }
                if (vdrTempNewRecord.IsNull("lngWebPrimaryKey")) rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.BigInt).Value = 0;
                else rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.BigInt).Value = vdrTempNewRecord.lngWebPrimaryKey;
                if (vdrTempNewRecord.IsNull("lngLocalPrimaryKey")) rcmd.Parameters.Add("@lngLocalPrimaryKey", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngLocalPrimaryKey", SqlDbType.Int).Value = vdrTempNewRecord.lngLocalPrimaryKey;
                if (vdrTempNewRecord.IsNull("strEntityName")) rcmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = vdrTempNewRecord.strEntityName;
                if (vdrTempNewRecord.IsNull("strEntityDescription")) rcmd.Parameters.Add("@strEntityDescription", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strEntityDescription", SqlDbType.VarChar).Value = vdrTempNewRecord.strEntityDescription;
                if (vdrTempNewRecord.IsNull("strRelatedEntityDescription")) rcmd.Parameters.Add("@strRelatedEntityDescription", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strRelatedEntityDescription", SqlDbType.VarChar).Value = vdrTempNewRecord.strRelatedEntityDescription;
                if (vdrTempNewRecord.IsNull("strXMLData")) rcmd.Parameters.Add("@strXMLData", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strXMLData", SqlDbType.VarChar).Value = vdrTempNewRecord.strXMLData;
                if (vdrTempNewRecord.IsNull("strDownloadedByUser")) rcmd.Parameters.Add("@strDownloadedByUser", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strDownloadedByUser", SqlDbType.VarChar).Value = vdrTempNewRecord.strDownloadedByUser;
                if (vdrTempNewRecord.IsNull("dtmDownloaded")) rcmd.Parameters.Add("@dtmDownloaded", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else rcmd.Parameters.Add("@dtmDownloaded", SqlDbType.DateTime).Value = vdrTempNewRecord.dtmDownloaded;
                if (vdrTempNewRecord.IsNull("lngenmUpdateState")) rcmd.Parameters.Add("@lngenmUpdateState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngenmUpdateState", SqlDbType.Int).Value = vdrTempNewRecord.lngenmUpdateState;
                if (vdrTempNewRecord.IsNull("lngenmProcessState")) rcmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = vdrTempNewRecord.lngenmProcessState;
                if (vdrTempNewRecord.IsNull("lngWPKCompany")) rcmd.Parameters.Add("@lngWPKCompany", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngWPKCompany", SqlDbType.Int).Value = vdrTempNewRecord.lngWPKCompany;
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
