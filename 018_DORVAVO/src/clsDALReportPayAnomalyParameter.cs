/*
 * Fills a caller-supplied SqlCommand with the parameters for one
 * dstReportPayAnomaly.tblReportPayAnomalyRow, in the same pattern as clsDALRTILogParameter. @lngPK
 * is added only for an update. Each column is then checked for null by name, and a null becomes an
 * empty string for text or 0 for lngFKUser. Seven column parameters are always added, eight on an
 * update, and the caller executes the command changed in place.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    internal class clsDALReportPayAnomalyParameter
    {
        /// <summary>
        /// Returns true or throws. Parameter names must match the SQL the caller runs, and a
        /// command that already holds these names receives them a second time.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool varSetParameter = true;

            try
            {
                // Example: updating a row whose lngPKReportPayAnomaly is 7 adds @lngPK = 7 first,
                // while an insert starts straight at @strEmployee.
                if ((venmSQLOperation == clsEnum.enmSQLOperation.Update))
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrReportPayAnomaly.lngPKReportPayAnomaly;

                }

                // Every text column here is NVarChar, and a null one is sent as an empty string,
                // so null and empty text are stored alike.
                if (vdrReportPayAnomaly.IsNull("strEmployee"))
                {
                    rcmd.Parameters.Add("@strEmployee", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strEmployee", System.Data.SqlDbType.NVarChar).Value = vdrReportPayAnomaly.strEmployee;

                }

                if (vdrReportPayAnomaly.IsNull("strStaffNumber"))
                {
                    rcmd.Parameters.Add("@strStaffNumber", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strStaffNumber", System.Data.SqlDbType.NVarChar).Value = vdrReportPayAnomaly.strStaffNumber;

                }

                if (vdrReportPayAnomaly.IsNull("strAnomaly"))
                {
                    rcmd.Parameters.Add("@strAnomaly", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strAnomaly", System.Data.SqlDbType.NVarChar).Value = vdrReportPayAnomaly.strAnomaly;

                }

                if (vdrReportPayAnomaly.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = vdrReportPayAnomaly.strCompanyName;

                }

                if (vdrReportPayAnomaly.IsNull("strClientCode"))
                {
                    rcmd.Parameters.Add("@strClientCode", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strClientCode", System.Data.SqlDbType.NVarChar).Value = vdrReportPayAnomaly.strClientCode;

                }

                // lngFKUser is the only integer column; a null user key goes out as 0, the same as
                // a stored 0.
                if (vdrReportPayAnomaly.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrReportPayAnomaly.lngFKUser;

                }

                if (vdrReportPayAnomaly.IsNull("strCompNameExtended"))
                {
                    rcmd.Parameters.Add("@strCompNameExtended", System.Data.SqlDbType.NVarChar).Value = "";

                }
                else
                {
                    rcmd.Parameters.Add("@strCompNameExtended", System.Data.SqlDbType.NVarChar).Value = vdrReportPayAnomaly.strCompNameExtended;

                }

            }
            catch (SqlException ex)
            {
                varSetParameter = false;
                // Rethrown to the caller. Any parameters added before the failure stay on rcmd, so
                // that command should not be executed.
                throw ex;

            }
            catch (Exception ex)
            {
                varSetParameter = false;
                throw ex;

            }

            // Reached only when all parameters were added.
            return varSetParameter;
        }
    }
}
