/*
 * Copies one error-log row into the parameter collection of a caller-built SqlCommand, one named
 * parameter per column, so the caller can run an insert or update with it. Each column is tested
 * with IsNull first and, when empty, given a fixed default instead of DBNull. The key parameter is
 * added only for updates.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALErrorLogParameter
    {
        /// <summary>
        /// Parameters are appended to rcmd in place, and the caller still sets the command text and
        /// connection and runs it. Failures are rethrown, so a call that returns normally returns
        /// true.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstErrorLog.tblErrorLogRow vdrErrorLog, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {

                // Insert commands get no @lngPK, and the key is bound only when an existing row is
                // updated.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrErrorLog.lngPKErrorLog;
                }

                // IsNull must come before the typed property, because reading a typed DataSet
                // column that holds DBNull throws. The default branch keeps a null date from
                // aborting the call.
                if (vdrErrorLog.IsNull("dtmErrorDate"))
                {
                    rcmd.Parameters.Add("@dtmErrorDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmErrorDate", System.Data.SqlDbType.DateTime).Value = vdrErrorLog.dtmErrorDate;
                }


                if (vdrErrorLog.IsNull("strUserName"))
                {
                    rcmd.Parameters.Add("@strUserName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserName", System.Data.SqlDbType.NVarChar).Value = vdrErrorLog.strUserName;
                }


                if (vdrErrorLog.IsNull("lngErrorNumber"))
                {
                    // A null error number is sent as 0, so the parameter alone cannot tell a
                    // missing number from a real zero.
                    rcmd.Parameters.Add("@lngErrorNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngErrorNumber", System.Data.SqlDbType.Int).Value = vdrErrorLog.lngErrorNumber;
                }


                if (vdrErrorLog.IsNull("strErrorDescription"))
                {
                    rcmd.Parameters.Add("@strErrorDescription", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strErrorDescription", System.Data.SqlDbType.NVarChar).Value = vdrErrorLog.strErrorDescription;
                }


                if (vdrErrorLog.IsNull("strErrorSource"))
                {
                    rcmd.Parameters.Add("@strErrorSource", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strErrorSource", System.Data.SqlDbType.NVarChar).Value = vdrErrorLog.strErrorSource;
                }

            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
    }
}
