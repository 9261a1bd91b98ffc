/*
 * Copies one typed row into the parameters of a stored-procedure command the caller supplies, for
 * either an insert or an update. A column holding DBNull is sent as a fixed default instead: an
 * empty string for text, 0 for lngPrimaryKey, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for the
 * date. As a result the procedure never receives a null from here.
 */
using System;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    class clsDALTempQPortalUpdateParameter
    {
        public Boolean SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, DORVAVO.Datasets.Standard.dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean bolIsSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempQPortalUpdate.lngPKTempQPortalUpdate;
                // Each column is tested with IsNull before it is read, because a typed row's
                // property getter throws on DBNull by default. A null and an empty or zero value
                // look the same to the procedure.
                if (vdrTempQPortalUpdate.IsNull("strTable") == true)
                    rcmd.Parameters.Add("@strTable", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strTable", SqlDbType.NVarChar).Value = vdrTempQPortalUpdate.strTable;
                if (vdrTempQPortalUpdate.IsNull("lngPrimaryKey") == true)
                    rcmd.Parameters.Add("@lngPrimaryKey", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngPrimaryKey", SqlDbType.Int).Value = vdrTempQPortalUpdate.lngPrimaryKey;
                if (vdrTempQPortalUpdate.IsNull("strField") == true)
                    rcmd.Parameters.Add("@strField", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strField", SqlDbType.NVarChar).Value = vdrTempQPortalUpdate.strField;
                if (vdrTempQPortalUpdate.IsNull("strOldValue") == true)
                    rcmd.Parameters.Add("@strOldValue", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strOldValue", SqlDbType.NVarChar).Value = vdrTempQPortalUpdate.strOldValue;
                if (vdrTempQPortalUpdate.IsNull("strNewValue") == true)
                    rcmd.Parameters.Add("@strNewValue", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strNewValue", SqlDbType.NVarChar).Value = vdrTempQPortalUpdate.strNewValue;
                if (vdrTempQPortalUpdate.IsNull("dtmDateChanged") == true)
                    rcmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else
                    rcmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = vdrTempQPortalUpdate.dtmDateChanged;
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
            return bolIsSuccess;
        }
    }
}
