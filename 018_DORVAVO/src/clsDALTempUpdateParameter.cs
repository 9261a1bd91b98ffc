using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the portal field-update import procedures from a typed row (columns as the
    /// database upgrade creates tblTempUpdate).
    /// </summary>
    internal class clsDALTempUpdateParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempUpdate.tblTempUpdateRow vdrTempUpdate, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempUpdate.lngPKTempUpdate;
                }
                if (vdrTempUpdate.IsNull("lngWFKTempUpdate")) rcmd.Parameters.Add("@lngWFKTempUpdate", SqlDbType.BigInt).Value = 0;
                else rcmd.Parameters.Add("@lngWFKTempUpdate", SqlDbType.BigInt).Value = vdrTempUpdate.lngWFKTempUpdate;
                if (vdrTempUpdate.IsNull("lngWebPrimaryKey")) rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngWebPrimaryKey", SqlDbType.Int).Value = vdrTempUpdate.lngWebPrimaryKey;
                if (vdrTempUpdate.IsNull("strTableName")) rcmd.Parameters.Add("@strTableName", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strTableName", SqlDbType.VarChar).Value = vdrTempUpdate.strTableName;
                if (vdrTempUpdate.IsNull("strFieldName")) rcmd.Parameters.Add("@strFieldName", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strFieldName", SqlDbType.VarChar).Value = vdrTempUpdate.strFieldName;
                if (vdrTempUpdate.IsNull("strNewValue")) rcmd.Parameters.Add("@strNewValue", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strNewValue", SqlDbType.VarChar).Value = vdrTempUpdate.strNewValue;
                if (vdrTempUpdate.IsNull("strOldValue")) rcmd.Parameters.Add("@strOldValue", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strOldValue", SqlDbType.VarChar).Value = vdrTempUpdate.strOldValue;
                if (vdrTempUpdate.IsNull("strCreatedByUser")) rcmd.Parameters.Add("@strCreatedByUser", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strCreatedByUser", SqlDbType.VarChar).Value = vdrTempUpdate.strCreatedByUser;
                if (vdrTempUpdate.IsNull("dtmCreated")) rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrTempUpdate.dtmCreated;
                if (vdrTempUpdate.IsNull("lngenmRowState")) rcmd.Parameters.Add("@lngenmRowState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngenmRowState", SqlDbType.Int).Value = vdrTempUpdate.lngenmRowState;
                if (vdrTempUpdate.IsNull("strDataType")) rcmd.Parameters.Add("@strDataType", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strDataType", SqlDbType.VarChar).Value = vdrTempUpdate.strDataType;
                if (vdrTempUpdate.IsNull("lngenmUpdateState")) rcmd.Parameters.Add("@lngenmUpdateState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngenmUpdateState", SqlDbType.Int).Value = vdrTempUpdate.lngenmUpdateState;
                if (vdrTempUpdate.IsNull("lngenmProcessState")) rcmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = vdrTempUpdate.lngenmProcessState;
                if (vdrTempUpdate.IsNull("strParentName")) rcmd.Parameters.Add("@strParentName", SqlDbType.VarChar).Value = "";
                else rcmd.Parameters.Add("@strParentName", SqlDbType.VarChar).Value = vdrTempUpdate.strParentName;
                if (vdrTempUpdate.IsNull("lngParentWebPrimaryKey")) rcmd.Parameters.Add("@lngParentWebPrimaryKey", SqlDbType.BigInt).Value = 0;
                else rcmd.Parameters.Add("@lngParentWebPrimaryKey", SqlDbType.BigInt).Value = vdrTempUpdate.lngParentWebPrimaryKey;
                if (vdrTempUpdate.IsNull("lngWFKCompany")) rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = vdrTempUpdate.lngWFKCompany;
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
