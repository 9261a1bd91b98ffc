/*
 * Fills the named parameters for the report import anomaly insert and update procedures from one
 * typed row; clsDALReportImportAnomaly calls it before running the command. Each column is tested
 * with IsNull first, because the typed property throws on DBNull. A null becomes 0 for Int columns
 * or an empty string for NVarChar columns, so the procedure never receives NULL. An update adds
 * @lngPK from the row's key and an insert leaves it out, giving seven parameters against six.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    internal class clsDALReportImportAnomalyParameter
    {
        /// <summary>
        /// Returns true on every normal return, and any exception is rethrown, for instance an
        /// ArgumentException from IsNull when the table lacks a quoted column. For example, a row
        /// with lngBatchCode 12 and a null strAnomaly sends 12 and an empty string.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool bln_Success = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrReportImportAnomaly.lngPKReportImportAnomaly;
                }

                 if (vdrReportImportAnomaly.IsNull("lngBatchCode") == true)
                {
                    rcmd.Parameters.Add("@lngBatchCode", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBatchCode", System.Data.SqlDbType.Int).Value = vdrReportImportAnomaly.lngBatchCode;
                }

                 if (vdrReportImportAnomaly.IsNull("lngSequenceNumber") == true)
                {
                    rcmd.Parameters.Add("@lngSequenceNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSequenceNumber", System.Data.SqlDbType.Int).Value = vdrReportImportAnomaly.lngSequenceNumber;
                }

                 // NVarChar is given no size, so SqlClient sizes each text parameter from the
                 // string it receives.
                 if (vdrReportImportAnomaly.IsNull("strEmployee") == true)
                {
                    rcmd.Parameters.Add("@strEmployee", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployee", System.Data.SqlDbType.NVarChar).Value = vdrReportImportAnomaly.strEmployee;
                }

                 if (vdrReportImportAnomaly.IsNull("strStaffNumber") == true)
                {
                    rcmd.Parameters.Add("@strStaffNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strStaffNumber", System.Data.SqlDbType.NVarChar).Value = vdrReportImportAnomaly.strStaffNumber;
                }

                 if (vdrReportImportAnomaly.IsNull("strAnomaly") == true)
                {
                    rcmd.Parameters.Add("@strAnomaly", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAnomaly", System.Data.SqlDbType.NVarChar).Value = vdrReportImportAnomaly.strAnomaly;
                }

                 if (vdrReportImportAnomaly.IsNull("lngFKUser") == true)
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrReportImportAnomaly.lngFKUser;
                }

            }
            catch (SqlException sqe)
            {
                // The flag set here is never returned, because the exception is rethrown to the
                // data-access method that called SetParameter.
                bln_Success = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bln_Success = false;
                throw e;
            }
            return bln_Success;
        }
    }
}
