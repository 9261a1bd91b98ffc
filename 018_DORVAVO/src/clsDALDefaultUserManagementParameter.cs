/*
 * Copies a typed default-user-management row's flags into Bit parameters on a caller-supplied
 * SqlCommand, so the command can insert or update that row. A null flag is sent as false, so no
 * flag reaches the database as NULL and an unset flag is stored as false. The primary key is added
 * only for updates. The command is only populated here; running it is the caller's job.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Stateless; each call touches only the command and row passed in.
    /// </summary>
    class clsDALDefaultUserManagementParameter
    {
        #region SetParameter

        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean mblnUpdated = true;

            try
            {
                // For any operation other than Update no key parameter exists, so command text
                // used for inserts must not refer to @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so an update row must have
                    // lngPKDefaultUserManagement set, since typed getters throw on a null column.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrDefaultUserManagement.lngPKDefaultUserManagement;
                }

                // IsNull by column name guards the typed bool getter, which throws on a null
                // column. For each flag, the column string, the parameter name without @, and the
                // property name are the same text and must stay in step.
                if (vdrDefaultUserManagement.IsNull("blnChangeEmployee"))
                {
                    // Sending false here means a stored false cannot be told apart from a row
                    // whose flag was never set.
                    rcmd.Parameters.Add("@blnChangeEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnChangeEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnChangeEmployee;
                }

                if (vdrDefaultUserManagement.IsNull("blnDeleteEmployee"))
                {
                    rcmd.Parameters.Add("@blnDeleteEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDeleteEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnDeleteEmployee;
                }

                if (vdrDefaultUserManagement.IsNull("blnViewEmployee"))
                {
                    rcmd.Parameters.Add("@blnViewEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnViewEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnViewEmployee;
                }

                if (vdrDefaultUserManagement.IsNull("blnBackProcessEmployee"))
                {
                    rcmd.Parameters.Add("@blnBackProcessEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBackProcessEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnBackProcessEmployee;
                }

                if (vdrDefaultUserManagement.IsNull("blnViewCompany"))
                {
                    rcmd.Parameters.Add("@blnViewCompany", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnViewCompany", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnViewCompany;
                }

                if (vdrDefaultUserManagement.IsNull("blnChangeCompany"))
                {
                    rcmd.Parameters.Add("@blnChangeCompany", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnChangeCompany", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnChangeCompany;
                }

                // Same null-to-false rule. The flags are independent, with no check that one
                // implies another (for example, blnDeleteEmployee without blnViewEmployee).
                if (vdrDefaultUserManagement.IsNull("blnFBI"))
                {
                    rcmd.Parameters.Add("@blnFBI", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFBI", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnFBI;
                }

                if (vdrDefaultUserManagement.IsNull("blnSupervisor"))
                {
                    rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnSupervisor;
                }

                if (vdrDefaultUserManagement.IsNull("blnAllowPayrollMode"))
                {
                    rcmd.Parameters.Add("@blnAllowPayrollMode", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowPayrollMode", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnAllowPayrollMode;
                }

                if (vdrDefaultUserManagement.IsNull("blnShowReportSelection"))
                {
                    rcmd.Parameters.Add("@blnShowReportSelection", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowReportSelection", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnShowReportSelection;
                }

                if (vdrDefaultUserManagement.IsNull("blnCreateCompanies"))
                {
                    rcmd.Parameters.Add("@blnCreateCompanies", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCreateCompanies", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnCreateCompanies;
                }

                if (vdrDefaultUserManagement.IsNull("blnBackupAllowed"))
                {
                    rcmd.Parameters.Add("@blnBackupAllowed", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBackupAllowed", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnBackupAllowed;
                }

                if (vdrDefaultUserManagement.IsNull("blnHideBulletinMsg"))
                {
                    rcmd.Parameters.Add("@blnHideBulletinMsg", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHideBulletinMsg", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnHideBulletinMsg;
                }

                // This is the last flag. A new flag column needs its own block here as well as a
                // matching parameter in the command text.
                if (vdrDefaultUserManagement.IsNull("blnProcessPortalUpdates"))
                {
                    rcmd.Parameters.Add("@blnProcessPortalUpdates", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnProcessPortalUpdates", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnProcessPortalUpdates;
                }
            }
            catch (SqlException et)
            {
                // Both catch blocks set the flag and rethrow, so an exception reaches the caller
                // and false is never returned.
                mblnUpdated = false;
                throw et;
            }
            catch (Exception et)
            {
                mblnUpdated = false;
                throw et;
            }

            // Always true when reached, since every failure path leaves by throwing.
            return mblnUpdated;
        }

        #endregion
    }
}
