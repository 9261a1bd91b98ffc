/*
 * Copies the fields of one employee-absence dataset row onto a stored-procedure command as typed
 * SQL parameters. Each DBNull column is replaced with a fixed default, so the procedure always
 * receives a value. The caller creates the command and sets its procedure, then calls this helper
 * before executing it. The operation argument decides whether the key parameter is added first,
 * which lets one routine feed both insert and update procedures. Parameter names here must match
 * the names the procedure declares.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{


    /// <summary>
    /// Holds no fields, so a new instance per call behaves the same as a shared one.
    /// </summary>
    internal class clsDALEmployeeAbsenceParameter
    {
        /// <summary>
        /// Adds parameters to rcmd in place: eleven for an update and ten for any other operation.
        /// A normal return always yields true; any failure reaches the caller as a rethrown
        /// exception.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool lblnParametersCreated = true;
            try
            {
                // Only the update path sends the key. For any other operation value, including
                // insert, no @lngPK parameter exists, so that procedure must not expect one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeAbsence.lngPKEmployeeAbsence;
                }

                // Each column is tested by name before its typed property is read, because a typed
                // row's property throws when the stored value is DBNull. A null employee key is
                // sent as 0 rather than as SQL NULL, and the absence type below is handled the
                // same way.
                if (vdrEmployeeAbsence.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeAbsence.lngFKEmployee;
                }

                if (vdrEmployeeAbsence.IsNull("lngenmAbsenceType"))
                {
                    rcmd.Parameters.Add("@lngenmAbsenceType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAbsenceType", SqlDbType.Int).Value = vdrEmployeeAbsence.lngenmAbsenceType;
                }

                // Missing start and end dates both become the shared default date constant, so the
                // procedure never receives a NULL datetime from this helper.
                if (vdrEmployeeAbsence.IsNull("dtmAbsenceStartDate"))
                {
                    rcmd.Parameters.Add("@dtmAbsenceStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }      
                else
                {
                    rcmd.Parameters.Add("@dtmAbsenceStartDate", SqlDbType.DateTime).Value = vdrEmployeeAbsence.dtmAbsenceStartDate;
                }

                if (vdrEmployeeAbsence.IsNull("dtmAbsenceEndDate"))
                {
                    rcmd.Parameters.Add("@dtmAbsenceEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }      
                else
                {
                    rcmd.Parameters.Add("@dtmAbsenceEndDate", SqlDbType.DateTime).Value = vdrEmployeeAbsence.dtmAbsenceEndDate;
                }

                // Hour and day counts default to 0 when their columns are null.
                if (vdrEmployeeAbsence.IsNull("lngAbsenceHoursTaken"))
                {
                    rcmd.Parameters.Add("@lngAbsenceHoursTaken", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAbsenceHoursTaken", SqlDbType.Int).Value = vdrEmployeeAbsence.lngAbsenceHoursTaken;
                }

                if (vdrEmployeeAbsence.IsNull("lngAbsenceDaysTaken"))
                {
                    rcmd.Parameters.Add("@lngAbsenceDaysTaken", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAbsenceDaysTaken", SqlDbType.Int).Value = vdrEmployeeAbsence.lngAbsenceDaysTaken;
                }

                // No size is given for NVarChar, so the provider sizes the parameter from the
                // string value. A null description is sent as an empty string.
                if (vdrEmployeeAbsence.IsNull("strAbsenceDescription"))
                {
                    rcmd.Parameters.Add("@strAbsenceDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAbsenceDescription", SqlDbType.NVarChar).Value = vdrEmployeeAbsence.strAbsenceDescription;
                }

                // Both bit flags fall back to false, and the float contribution falls back to 0.0,
                // when their columns are null.
                if (vdrEmployeeAbsence.IsNull("blnPartnerClaimingSHPP"))
                {
                    rcmd.Parameters.Add("@blnPartnerClaimingSHPP", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPartnerClaimingSHPP", SqlDbType.Bit).Value = vdrEmployeeAbsence.blnPartnerClaimingSHPP;
                }

                if (vdrEmployeeAbsence.IsNull("dblERPensionContributionBeforeStatutoryLeave"))
                {
                    rcmd.Parameters.Add("@dblERPensionContributionBeforeStatutoryLeave", SqlDbType.Float).Value = 0.0;
                }

                else
                {
                    rcmd.Parameters.Add("@dblERPensionContributionBeforeStatutoryLeave", SqlDbType.Float).Value = vdrEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave;
                }

                if (vdrEmployeeAbsence.IsNull("blnERPensionPercentageBeforeStatutoryLeave"))
                {
                    rcmd.Parameters.Add("@blnERPensionPercentageBeforeStatutoryLeave", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnERPensionPercentageBeforeStatutoryLeave", SqlDbType.Bit).Value = vdrEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave;
                }

            }
            catch (SqlException sx)
            {
                // The flag is cleared and the exception is rethrown, so control reaches the return
                // only when every Add has succeeded.
                lblnParametersCreated = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnParametersCreated = false;
                throw ex;
            }
            return lblnParametersCreated;
        }      
    }
   
}
