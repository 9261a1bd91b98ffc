/*
 * Maps one EPS payroll-status report row onto the parameters of a stored-procedure command
 * supplied by the caller. Each column is checked with IsNull before its typed property is read,
 * because the typed accessor throws on a null value. Nulls become 0 for numbers, an empty string
 * for text and clsDefaultColumnValues.dtm_DEFAULT_VALUE for the date. @lngPK is added only for
 * Update, so one method serves both insert and update commands. Because the command is a stored
 * procedure, SqlClient binds the parameters by name, so the order in which they are added here
 * does not change the call.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    #region Declarations - DataAccessLayer - ReportEPSPayrollStatus
    internal class clsDALReportEPSPayrollStatusParameter
    {
        #region Methods - DataAccessLayer - ReportEPSPayrollStatus - Parameter
        public Boolean SetParameter(ref SqlCommand rcmd, dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean blnResult = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrReportEPSPayrollStatus.lngPKReportEPSPayrollStatus;
                }

                // Foreign keys fall back to 0 when null, so a missing company or user is sent as
                // key 0 and not as DBNull.
                if (vdrReportEPSPayrollStatus.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0; 
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrReportEPSPayrollStatus.lngFKCompany; 
                }

                if (vdrReportEPSPayrollStatus.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0; 
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrReportEPSPayrollStatus.lngFKUser; 
                }

                // Text columns are added as NVarChar without an explicit size, so SqlClient takes
                // the length from each value. A null column is sent as an empty string, which SQL
                // Server keeps distinct from NULL.
                if (vdrReportEPSPayrollStatus.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = ""; 
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vdrReportEPSPayrollStatus.strCompanyName; 
                }

                if (vdrReportEPSPayrollStatus.IsNull("strClientNumber"))
                {
                    rcmd.Parameters.Add("@strClientNumber", SqlDbType.NVarChar).Value = ""; 
                }
                else
                {
                    rcmd.Parameters.Add("@strClientNumber", SqlDbType.NVarChar).Value = vdrReportEPSPayrollStatus.strClientNumber; 
                }

                // strSection and strEPSStatus use the same empty-string default as the other text
                // columns.
                if (vdrReportEPSPayrollStatus.IsNull("strSection"))
                {
                    rcmd.Parameters.Add("@strSection", SqlDbType.NVarChar).Value = ""; 
                }
                else
                {
                    rcmd.Parameters.Add("@strSection", SqlDbType.NVarChar).Value = vdrReportEPSPayrollStatus.strSection; 
                }

                if (vdrReportEPSPayrollStatus.IsNull("strEPSStatus"))
                {
                    rcmd.Parameters.Add("@strEPSStatus", SqlDbType.NVarChar).Value = ""; 
                }
                else
                {
                    rcmd.Parameters.Add("@strEPSStatus", SqlDbType.NVarChar).Value = vdrReportEPSPayrollStatus.strEPSStatus; 
                }

                // lngMonth is passed through without a range check, so any integer reaches the
                // procedure as it is, including 0 for a null column.
                if (vdrReportEPSPayrollStatus.IsNull("lngMonth"))
                {
                    rcmd.Parameters.Add("@lngMonth", SqlDbType.Int).Value = 0; 
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonth", SqlDbType.Int).Value = vdrReportEPSPayrollStatus.lngMonth; 
                }

                // The year-to-date amounts below all follow one pattern: Float parameters that
                // default to 0 when null. For example, a row with dblSSPRecoveryYTD = 125.40 and a
                // null dblSMPRecoveryYTD sends 125.4 and 0.
                if (vdrReportEPSPayrollStatus.IsNull("dblSSPRecoveryYTD"))
                {
                    rcmd.Parameters.Add("@dblSSPRecoveryYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSPRecoveryYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSSPRecoveryYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblSMPRecoveryYTD"))
                {
                    rcmd.Parameters.Add("@dblSMPRecoveryYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSMPRecoveryYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSMPRecoveryYTD;
                }

                // Recovery and Comp columns come in pairs with the same prefix. Each is checked on
                // its own, so one can be null and sent as 0 while its partner carries a value.
                if (vdrReportEPSPayrollStatus.IsNull("dblSMPCompYTD"))
                {
                    rcmd.Parameters.Add("@dblSMPCompYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSMPCompYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSMPCompYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblOSPPRecoveryYTD"))
                {
                    rcmd.Parameters.Add("@dblOSPPRecoveryYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOSPPRecoveryYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblOSPPRecoveryYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblOSPPCompYTD"))
                {
                    rcmd.Parameters.Add("@dblOSPPCompYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOSPPCompYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblOSPPCompYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblASPPRecoveryYTD"))
                {
                    rcmd.Parameters.Add("@dblASPPRecoveryYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblASPPRecoveryYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblASPPRecoveryYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblASPPCompYTD"))
                {
                    rcmd.Parameters.Add("@dblASPPCompYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblASPPCompYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblASPPCompYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblSAPRecoveryYTD"))
                {
                    rcmd.Parameters.Add("@dblSAPRecoveryYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSAPRecoveryYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSAPRecoveryYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblSAPCompYTD"))
                {
                    rcmd.Parameters.Add("@dblSAPCompYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSAPCompYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSAPCompYTD;
                }

                // dblCISDeductionsYTD and dblNICHolidayYTD have no paired column and default to 0
                // in the same way.
                if (vdrReportEPSPayrollStatus.IsNull("dblCISDeductionsYTD"))
                {
                    rcmd.Parameters.Add("@dblCISDeductionsYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCISDeductionsYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblCISDeductionsYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblNICHolidayYTD"))
                {
                    rcmd.Parameters.Add("@dblNICHolidayYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNICHolidayYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblNICHolidayYTD;
                }

                // The two RTI text fields default to an empty string when null, like the text
                // columns above.
                if (vdrReportEPSPayrollStatus.IsNull("strRTIStatus"))
                {
                    rcmd.Parameters.Add("@strRTIStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strRTIStatus", SqlDbType.NVarChar).Value = vdrReportEPSPayrollStatus.strRTIStatus; 
                }

                if (vdrReportEPSPayrollStatus.IsNull("strRTISubmissionType"))
                {
                    rcmd.Parameters.Add("@strRTISubmissionType", SqlDbType.NVarChar).Value = ""; 
                }
                else
                {
                    rcmd.Parameters.Add("@strRTISubmissionType", SqlDbType.NVarChar).Value = vdrReportEPSPayrollStatus.strRTISubmissionType; 
                }

                // This is the only date parameter. A null inactivity date is sent as
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE instead of DBNull, so code that reads
                // the value back would have to compare against that same constant to recognise a
                // row with no date.
                if (vdrReportEPSPayrollStatus.IsNull("dtmEPSInactivityDate"))
                {
                    rcmd.Parameters.Add("@dtmEPSInactivityDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE; 
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEPSInactivityDate", SqlDbType.DateTime).Value = vdrReportEPSPayrollStatus.dtmEPSInactivityDate; 
                }

                // The SHPP pair is added after the date, but binding by name means its position in
                // the collection has no effect on the call.
                if (vdrReportEPSPayrollStatus.IsNull("dblSHPPRecoveryYTD"))
                {
                    rcmd.Parameters.Add("@dblSHPPRecoveryYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSHPPRecoveryYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSHPPRecoveryYTD;
                }

                if (vdrReportEPSPayrollStatus.IsNull("dblSHPPCompYTD"))
                {
                    rcmd.Parameters.Add("@dblSHPPCompYTD", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSHPPCompYTD", SqlDbType.Float).Value = vdrReportEPSPayrollStatus.dblSHPPCompYTD;
                }
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;

                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;

                throw Except;
            }

            // Reached only when every parameter was added without an exception.
            return blnResult;
        }
        #endregion
    }
    #endregion
}
