/*
 * Fills a caller-supplied SqlCommand with one typed parameter per column of a
 * dstRTILog.tblRTILogRow, so the caller can then run an insert or update for that row. The single
 * method walks the columns in a fixed order. It checks each column for null by name and adds
 * either the row's value or a fixed fallback: 0 for Int, an empty string for text, 0.0 for Float,
 * false for Bit and clsDefaultColumnValues.dtm_DEFAULT_VALUE for DateTime. The key parameter
 * @lngPK is added only for an update. The command is changed in place, and the caller executes it
 * after this returns.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Holds no state; each call works only on the command and row passed in, so one instance can
    /// serve any number of rows.
    /// </summary>
    internal class clsDALRTILogParameter
    {
        /// <summary>
        /// Adds 33 parameters to rcmd, or 34 when venmSQLOperation is Update. The names must match
        /// those the command text or stored procedure expects, so renaming a column here without
        /// changing the SQL breaks the call. Parameters are appended to whatever rcmd already
        /// holds, so calling twice on the same command adds every name a second time; pass a
        /// command whose parameter collection is still empty. The row is only read, never changed.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstRTILog.tblRTILogRow vdrRTILog, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is the value returned; both catch blocks rethrow, so the method
            // either returns true or ends with an exception.
            bool varSetParameter = true;

            try
            {
                // Only an update carries the row's key. An insert, or any other operation, leaves
                // @lngPK out, so the SQL for those must not expect it. Example: updating a row
                // with lngPKRTILog 42 sends @lngPK = 42 ahead of the column parameters.
                if ((venmSQLOperation == clsEnum.enmSQLOperation.Update))
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrRTILog.lngPKRTILog;

                }

                // Every column follows this pattern: IsNull by column name is checked first, so
                // the typed property is read only when the column holds a value. A null foreign
                // key is sent as 0, so the database cannot tell a null lngFKCompany from a stored
                // 0; the same holds for the division, department, location and employee keys
                // below.
                if (vdrRTILog.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrRTILog.lngFKCompany;

                }

                if (vdrRTILog.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", System.Data.SqlDbType.Int).Value = vdrRTILog.lngFKDivision;

                }

                if (vdrRTILog.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = vdrRTILog.lngFKDepartment;

                }

                if (vdrRTILog.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", System.Data.SqlDbType.Int).Value = vdrRTILog.lngFKLocation;

                }

                if (vdrRTILog.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrRTILog.lngFKEmployee;

                }

                // A null message type is sent as an empty string, so null and empty text reach the
                // database alike.
                if (vdrRTILog.IsNull("strRTIMessageType"))
                {
                    rcmd.Parameters.Add("@strRTIMessageType", System.Data.SqlDbType.NChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strRTIMessageType", System.Data.SqlDbType.NChar).Value = vdrRTILog.strRTIMessageType;

                }

                // Null dates are sent as clsDefaultColumnValues.dtm_DEFAULT_VALUE rather than as
                // DBNull, so code reading these columns back must compare against that same
                // constant to spot a missing date. SqlDbType.DateTime accepts only the SQL Server
                // datetime range, so both the constant and any row value must fall inside it. The
                // submitted and response-received dates below follow the same rule.
                if (vdrRTILog.IsNull("dtmDateCreated"))
                {
                    rcmd.Parameters.Add("@dtmDateCreated", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateCreated", System.Data.SqlDbType.DateTime).Value = vdrRTILog.dtmDateCreated;

                }

                if (vdrRTILog.IsNull("dtmDateSubmitted"))
                {
                    rcmd.Parameters.Add("@dtmDateSubmitted", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateSubmitted", System.Data.SqlDbType.DateTime).Value = vdrRTILog.dtmDateSubmitted;

                }

                if (vdrRTILog.IsNull("dtmDateResponseReceived"))
                {
                    rcmd.Parameters.Add("@dtmDateResponseReceived", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateResponseReceived", System.Data.SqlDbType.DateTime).Value = vdrRTILog.dtmDateResponseReceived;

                }

                // Period bounds fall back to 0 like the foreign keys, so a null start or end
                // period is sent as 0.
                if (vdrRTILog.IsNull("lngStartPeriod"))
                {
                    rcmd.Parameters.Add("@lngStartPeriod", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngStartPeriod", System.Data.SqlDbType.Int).Value = vdrRTILog.lngStartPeriod;

                }

                if (vdrRTILog.IsNull("lngEndPeriod"))
                {
                    rcmd.Parameters.Add("@lngEndPeriod", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngEndPeriod", System.Data.SqlDbType.Int).Value = vdrRTILog.lngEndPeriod;

                }

                // strStatus goes as NChar while strErrorMessage and strRTICorrelationID go as
                // NVarChar. All three send an empty string when null.
                if (vdrRTILog.IsNull("strStatus"))
                {
                    rcmd.Parameters.Add("@strStatus", System.Data.SqlDbType.NChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strStatus", System.Data.SqlDbType.NChar).Value = vdrRTILog.strStatus;

                }

                if (vdrRTILog.IsNull("strErrorMessage"))
                {
                    rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NVarChar).Value = vdrRTILog.strErrorMessage;

                }

                if (vdrRTILog.IsNull("strRTICorrelationID"))
                {
                    rcmd.Parameters.Add("@strRTICorrelationID", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strRTICorrelationID", System.Data.SqlDbType.NVarChar).Value = vdrRTILog.strRTICorrelationID;

                }

                // lngFKLUPayFrequency falls back to 0 like the other integer keys.
                if (vdrRTILog.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vdrRTILog.lngFKLUPayFrequency;

                }

                // This column goes as VarChar rather than the NChar or NVarChar used for the other
                // text columns, so its text is sent as non-Unicode; a null becomes an empty
                // string.
                if (vdrRTILog.IsNull("strPKsOfCompaniesWithSameTaxRef"))
                {
                    rcmd.Parameters.Add("@strPKsOfCompaniesWithSameTaxRef", System.Data.SqlDbType.VarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strPKsOfCompaniesWithSameTaxRef", System.Data.SqlDbType.VarChar).Value = vdrRTILog.strPKsOfCompaniesWithSameTaxRef;

                }

                // From here through dblEPSTotalCompensation every parameter is Float, the SQL type
                // that holds a .NET double. Each null becomes 0.0, so a null amount and a zero
                // amount are stored alike.
                if (vdrRTILog.IsNull("dblFPSYTDTax"))
                {
                    rcmd.Parameters.Add("@dblFPSYTDTax", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSYTDTax", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSYTDTax;

                }

                if (vdrRTILog.IsNull("dblFPSYTDStudentLoan"))
                {
                    rcmd.Parameters.Add("@dblFPSYTDStudentLoan", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSYTDStudentLoan", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSYTDStudentLoan;

                }

                if (vdrRTILog.IsNull("dblFPSYTDErNI"))
                {
                    rcmd.Parameters.Add("@dblFPSYTDErNI", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSYTDErNI", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSYTDErNI;

                }

                if (vdrRTILog.IsNull("dblFPSYTDEeNI"))
                {
                    rcmd.Parameters.Add("@dblFPSYTDEeNI", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSYTDEeNI", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSYTDEeNI;

                }

                if (vdrRTILog.IsNull("dblFPSYTDLiability"))
                {
                    rcmd.Parameters.Add("@dblFPSYTDLiability", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSYTDLiability", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSYTDLiability;

                }

                // The dblFPSTP group mirrors the dblFPSYTD group above field for field, with Tax,
                // StudentLoan, ErNI, EeNI and Liability in the same order and with the same 0.0
                // fallback.
                if (vdrRTILog.IsNull("dblFPSTPTax"))
                {
                    rcmd.Parameters.Add("@dblFPSTPTax", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSTPTax", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSTPTax;

                }

                if (vdrRTILog.IsNull("dblFPSTPStudentLoan"))
                {
                    rcmd.Parameters.Add("@dblFPSTPStudentLoan", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSTPStudentLoan", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSTPStudentLoan;

                }

                if (vdrRTILog.IsNull("dblFPSTPErNI"))
                {
                    rcmd.Parameters.Add("@dblFPSTPErNI", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSTPErNI", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSTPErNI;

                }

                if (vdrRTILog.IsNull("dblFPSTPEeNI"))
                {
                    rcmd.Parameters.Add("@dblFPSTPEeNI", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSTPEeNI", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSTPEeNI;

                }

                if (vdrRTILog.IsNull("dblFPSTPLiability"))
                {
                    rcmd.Parameters.Add("@dblFPSTPLiability", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblFPSTPLiability", System.Data.SqlDbType.Float).Value = vdrRTILog.dblFPSTPLiability;

                }

                // The four dblEPS columns close the Float block under the same null-to-0.0 rule.
                if (vdrRTILog.IsNull("dblEPSCISDedn"))
                {
                    rcmd.Parameters.Add("@dblEPSCISDedn", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblEPSCISDedn", System.Data.SqlDbType.Float).Value = vdrRTILog.dblEPSCISDedn;

                }

                if (vdrRTILog.IsNull("dblEPSNICHol"))
                {
                    rcmd.Parameters.Add("@dblEPSNICHol", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblEPSNICHol", System.Data.SqlDbType.Float).Value = vdrRTILog.dblEPSNICHol;

                }

                if (vdrRTILog.IsNull("dblEPSTotalRecovery"))
                {
                    rcmd.Parameters.Add("@dblEPSTotalRecovery", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblEPSTotalRecovery", System.Data.SqlDbType.Float).Value = vdrRTILog.dblEPSTotalRecovery;

                }

                if (vdrRTILog.IsNull("dblEPSTotalCompensation"))
                {
                    rcmd.Parameters.Add("@dblEPSTotalCompensation", System.Data.SqlDbType.Float).Value = 0.0;

                }
                else
                {
                    rcmd.Parameters.Add("@dblEPSTotalCompensation", System.Data.SqlDbType.Float).Value = vdrRTILog.dblEPSTotalCompensation;

                }

                // Both inactivity dates use the same DateTime fallback as the creation and
                // submission dates above.
                if (vdrRTILog.IsNull("dtmInactivityFromDate"))
                {
                    rcmd.Parameters.Add("@dtmInactivityFromDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {
                    rcmd.Parameters.Add("@dtmInactivityFromDate", System.Data.SqlDbType.DateTime).Value = vdrRTILog.dtmInactivityFromDate;

                }

                if (vdrRTILog.IsNull("dtmInactivityToDate"))
                {
                    rcmd.Parameters.Add("@dtmInactivityToDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {
                    rcmd.Parameters.Add("@dtmInactivityToDate", System.Data.SqlDbType.DateTime).Value = vdrRTILog.dtmInactivityToDate;

                }

                // The last parameter is a Bit; a null flag is sent as false, so null and false are
                // stored alike.
                if (vdrRTILog.IsNull("blnDeclarationsSubmitted"))
                {
                    rcmd.Parameters.Add("@blnDeclarationsSubmitted", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnDeclarationsSubmitted", System.Data.SqlDbType.Bit).Value = vdrRTILog.blnDeclarationsSubmitted;

                }

            }
            catch (SqlException ex)
            {
                varSetParameter = false;
                // Rethrown to the caller. Any parameters added before the failure stay on rcmd, so
                // a command that failed here should not be executed.
                throw ex;

            }
            catch (Exception ex)
            {
                // Any other exception takes the same path and is rethrown, such as the
                // NullReferenceException from a null rcmd or vdrRTILog.
                varSetParameter = false;
                throw ex;

            }

            // Reached only when every parameter was added.
            return varSetParameter;
        }
    }
}
