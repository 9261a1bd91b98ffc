/*
 * Adds the stored-procedure parameters for an FPS submission report row to a caller-built
 * SqlCommand, for both the insert and the update procedures. Every column is read only after an
 * IsNull check. A null is replaced by a default, so DBNull never reaches the procedure: 0 for
 * ints, an empty string for the VarChar pay frequency, and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for the two DateTime columns. The method returns true
 * or rethrows.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALReportFPSSubmissionParameter
    {

        #region Public Instance Methods ("SetParameter" One only)
        #region SetParameter
        public bool SetParameter(ref SqlCommand rcmd,
        dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,
        clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;
            try
            {

                // Only update commands carry @lngPK, taken from lngPKReportFPSSubmission. Insert
                // commands have no key parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK",
                        System.Data.SqlDbType.Int).Value = vdrReportFPSSubmission.lngPKReportFPSSubmission;
                }

                if (vdrReportFPSSubmission.IsNull("lngFKCompany")) { rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrReportFPSSubmission.lngFKCompany; }

                if (vdrReportFPSSubmission.IsNull("lngFKUser")) { rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrReportFPSSubmission.lngFKUser; }

                // A null DateTime is sent as the shared default value rather than as DBNull. Code
                // that reads these rows back sees that value, not a null.
                if (vdrReportFPSSubmission.IsNull("dtmLastFPSDateTime")) { rcmd.Parameters.Add("@dtmLastFPSDateTime", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE; }
                else { rcmd.Parameters.Add("@dtmLastFPSDateTime", System.Data.SqlDbType.DateTime).Value = vdrReportFPSSubmission.dtmLastFPSDateTime; }

                if (vdrReportFPSSubmission.IsNull("dtmLastCalculationDateTime")) { rcmd.Parameters.Add("@dtmLastCalculationDateTime", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE; }
                else { rcmd.Parameters.Add("@dtmLastCalculationDateTime", System.Data.SqlDbType.DateTime).Value = vdrReportFPSSubmission.dtmLastCalculationDateTime; }

                // This column is sent as VarChar while string columns in the sibling parameter
                // classes use NVarChar. No size is given, so ADO.NET infers the size from the
                // value it is given.
                if (vdrReportFPSSubmission.IsNull("strPayFrequency")) { rcmd.Parameters.Add("@strPayFrequency", System.Data.SqlDbType.VarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strPayFrequency", System.Data.SqlDbType.VarChar).Value = vdrReportFPSSubmission.strPayFrequency; }

                // A null period becomes 0 for both lngFromPeriod and lngToPeriod. If both are
                // null, the procedure receives the range 0 to 0.
                if (vdrReportFPSSubmission.IsNull("lngFromPeriod")) { rcmd.Parameters.Add("@lngFromPeriod", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngFromPeriod", System.Data.SqlDbType.Int).Value = vdrReportFPSSubmission.lngFromPeriod; }

                if (vdrReportFPSSubmission.IsNull("lngToPeriod")) { rcmd.Parameters.Add("@lngToPeriod", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngToPeriod", System.Data.SqlDbType.Int).Value = vdrReportFPSSubmission.lngToPeriod; }

            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            // Reached only when no exception occurred, so the result here is always true.
            return blnIsSuccessful;
        }
        #endregion
        #endregion
    }
}
