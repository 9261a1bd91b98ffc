/*
 * Copies the fields of one PensionSyncTransaction typed row into parameters on a SqlCommand that
 * the caller has built, for an insert or update stored procedure call. The key parameter is added
 * only for updates, while every other column is added in both cases. A null column is sent as a
 * fixed default instead of its value: an empty string for text, 0 for integers and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. The method only appends parameters; command
 * text, connection and execution are left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so one instance can serve any number of commands without carrying values
    /// between them.
    /// </summary>
    internal class clsDALPensionSyncTransactionParameter
    {
        /// <summary>
        /// Returns true whenever it returns at all, because every failure path rethrows. Calling it
        /// twice on the same command adds each parameter name twice.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, clsEnum.enmSQLOperation venmSQLOperation)  
        {
            bool bolSuccess = true;
            try
            {
                // Only updates need the key to find the row. Insert calls therefore get no @lngPK,
                // and the insert procedure must not require one.
                if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
                { 
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;
                }
                // The null check has to come before the typed property is read, because a typed
                // row property throws StrongTypingException on DBNull. IsNull also throws
                // ArgumentException if the column name is not in the table.
                if (vdrPensionSyncTransaction.IsNull("strRequestURI"))
                {
                    rcmd.Parameters.Add("@strRequestURI", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strRequestURI", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strRequestURI;
                }
                if (vdrPensionSyncTransaction.IsNull("strResultsURI"))
                {
                    rcmd.Parameters.Add("@strResultsURI", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strResultsURI", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strResultsURI;
                }
                if (vdrPensionSyncTransaction.IsNull("lngenmStatus"))
                {
                    // Because a null integer is sent as 0, a stored 0 and a missing status cannot
                    // be told apart once they are written.
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngenmStatus;
                }
                if (vdrPensionSyncTransaction.IsNull("lngHttpStatusCode"))
                {
                    rcmd.Parameters.Add("@lngHttpStatusCode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngHttpStatusCode", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngHttpStatusCode;
                }
                if (vdrPensionSyncTransaction.IsNull("strJobId"))
                {
                    rcmd.Parameters.Add("@strJobId", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strJobId", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strJobId;
                }
                if (vdrPensionSyncTransaction.IsNull("strDocumentId"))
                {
                    rcmd.Parameters.Add("@strDocumentId", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDocumentId", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strDocumentId;
                }
                if (vdrPensionSyncTransaction.IsNull("strErrorCode"))
                {
                    rcmd.Parameters.Add("@strErrorCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strErrorCode", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strErrorCode;
                }
                if (vdrPensionSyncTransaction.IsNull("strErrorMessage"))
                {
                    rcmd.Parameters.Add("@strErrorMessage", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strErrorMessage", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strErrorMessage;
                }
                if (vdrPensionSyncTransaction.IsNull("lngenmDestination"))
                {
                    rcmd.Parameters.Add("@lngenmDestination", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDestination", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngenmDestination;
                }
                if (vdrPensionSyncTransaction.IsNull("lngenmFilesubmissionType"))
                {
                    rcmd.Parameters.Add("@lngenmFilesubmissionType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmFilesubmissionType", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngenmFilesubmissionType;
                }
                // A null tax period is sent as 0, in the same way as the other integer columns.
                if (vdrPensionSyncTransaction.IsNull("lngTaxPeriod"))
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngTaxPeriod;
                }
                if (vdrPensionSyncTransaction.IsNull("strPensionSyncStatus"))
                {
                    rcmd.Parameters.Add("@strPensionSyncStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPensionSyncStatus", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strPensionSyncStatus;
                }
                if (vdrPensionSyncTransaction.IsNull("lngPercentageComplete"))
                {
                    rcmd.Parameters.Add("@lngPercentageComplete", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPercentageComplete", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngPercentageComplete;
                }
                if (vdrPensionSyncTransaction.IsNull("strPensionSyncStage"))
                {
                    rcmd.Parameters.Add("@strPensionSyncStage", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPensionSyncStage", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strPensionSyncStage;
                }
                if (vdrPensionSyncTransaction.IsNull("dtmDateCreated"))
                {
                    // Null dates are replaced by the shared default from clsDefaultColumnValues,
                    // so changing that constant changes what every null date is saved as.
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = vdrPensionSyncTransaction.dtmDateCreated;
                }
                if (vdrPensionSyncTransaction.IsNull("dtmDateModified"))
                {
                    rcmd.Parameters.Add("@dtmDateModified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateModified", SqlDbType.DateTime).Value = vdrPensionSyncTransaction.dtmDateModified;
                }
                // A null foreign key is sent as 0, so the procedure or table must accept 0 in this
                // column.
                if (vdrPensionSyncTransaction.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngFKLUPayFrequency;
                }
                if (vdrPensionSyncTransaction.IsNull("lngenmMessageType"))
                {
                    rcmd.Parameters.Add("@lngenmMessageType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmMessageType", SqlDbType.Int).Value = vdrPensionSyncTransaction.lngenmMessageType;
                }
                if (vdrPensionSyncTransaction.IsNull("strXMLPath"))
                {
                    rcmd.Parameters.Add("@strXMLPath", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // Add order does not matter, because stored procedure parameters bind by name.
                    // Each name must still match a parameter the procedure declares.
                    rcmd.Parameters.Add("@strXMLPath", SqlDbType.NVarChar).Value = vdrPensionSyncTransaction.strXMLPath;
                }
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                // Errors from reading the row or adding parameters reach the caller through this
                // rethrow; the false assignment is never returned.
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess; 
        }
    }
}
