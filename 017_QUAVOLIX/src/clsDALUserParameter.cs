/*
 * Copies a fixed list of user-row columns into named SQL parameters on a command the caller
 * supplies, so that the caller can run an insert or an update with them. The caller builds the
 * command, calls SetParameter with the row and the kind of operation, and then executes the
 * command itself; nothing is executed here. Each column is checked for null first, and a null is
 * replaced with a default for its type, so none of these parameters ever receives DBNull. Only the
 * Update path adds the key parameter; every other parameter is added for any operation.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, and its single method only adds parameters to the command it is given, so
    /// one instance can serve any number of commands.
    /// </summary>
    class clsDALUserParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstUser.tblUserRow vdrUser, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and changes only in the catch blocks, which rethrow straight away. A
            // normal return therefore always yields true, and a failure reaches the caller as an
            // exception, never as false.
            bool blnSuccessful = true;
            // A failure part way through leaves the command holding the parameters added before
            // the failing one. One example is a column name that the row's table lacks, because
            // DataRow.IsNull throws for an unknown name.
            try
            {
                #region Add Common Parameters
                // For an insert or any other operation that is not Update, no key parameter is
                // added at all.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no null check. On Update, the row's lngPKUser must
                    // therefore hold a value, or reading the typed property throws.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUser.lngPKUser;
                }
                // Every column follows the same pattern. IsNull tests the column by name first,
                // because reading the typed property of a null column throws. A null NVarChar then
                // becomes "", a null Bit becomes false and a null Int becomes 0. Example: on
                // Insert, a row with strUserName null and blnLocked true yields @strUserName = ""
                // and @blnLocked = true, and no @lngPK.
                if (vdrUser.IsNull("strUserName")) rcmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = vdrUser.strUserName;
                // The password is bound exactly as the row holds it, and nothing here changes it.
                // A null password is sent as an empty string.
                if (vdrUser.IsNull("strPassword")) rcmd.Parameters.Add("@strPassword", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strPassword", SqlDbType.NVarChar).Value = vdrUser.strPassword;
                // Bit columns send false for null, so an unset flag and a flag set to false
                // produce the same parameter value.
                if (vdrUser.IsNull("blnLocked")) rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = vdrUser.blnLocked;
                if (vdrUser.IsNull("blnLoggedOn")) rcmd.Parameters.Add("@blnLoggedOn", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnLoggedOn", SqlDbType.Bit).Value = vdrUser.blnLoggedOn;
                if (vdrUser.IsNull("blnSupervisor")) rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = vdrUser.blnSupervisor;
                // Foreign-key columns send 0 when null. A row with no company linked is therefore
                // indistinguishable, in the parameters, from one linked to key 0.
                if (vdrUser.IsNull("lngFKCompany")) rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrUser.lngFKCompany;
                if (vdrUser.IsNull("lngFKEmployee")) rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrUser.lngFKEmployee;
                if (vdrUser.IsNull("blnRestoreWindowState")) rcmd.Parameters.Add("@blnRestoreWindowState", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnRestoreWindowState", SqlDbType.Bit).Value = vdrUser.blnRestoreWindowState;
                if (vdrUser.IsNull("blnShowSplashScreen")) rcmd.Parameters.Add("@blnShowSplashScreen", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnShowSplashScreen", SqlDbType.Bit).Value = vdrUser.blnShowSplashScreen;
                if (vdrUser.IsNull("blnRestoreCurrentCompany")) rcmd.Parameters.Add("@blnRestoreCurrentCompany", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnRestoreCurrentCompany", SqlDbType.Bit).Value = vdrUser.blnRestoreCurrentCompany;
                if (vdrUser.IsNull("blnRestoreCurrentEmployee")) rcmd.Parameters.Add("@blnRestoreCurrentEmployee", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnRestoreCurrentEmployee", SqlDbType.Bit).Value = vdrUser.blnRestoreCurrentEmployee;
                if (vdrUser.IsNull("blnRestoreGroupingPriority")) rcmd.Parameters.Add("@blnRestoreGroupingPriority", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnRestoreGroupingPriority", SqlDbType.Bit).Value = vdrUser.blnRestoreGroupingPriority;
                if (vdrUser.IsNull("lngMDIWindowState")) rcmd.Parameters.Add("@lngMDIWindowState", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngMDIWindowState", SqlDbType.Int).Value = vdrUser.lngMDIWindowState;
                if (vdrUser.IsNull("blnQPayMode")) rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = vdrUser.blnQPayMode;
                if (vdrUser.IsNull("blnArchive")) rcmd.Parameters.Add("@blnArchive", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnArchive", SqlDbType.Bit).Value = vdrUser.blnArchive;
                if (vdrUser.IsNull("blnQPayModeAllowed")) rcmd.Parameters.Add("@blnQPayModeAllowed", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnQPayModeAllowed", SqlDbType.Bit).Value = vdrUser.blnQPayModeAllowed;
                if (vdrUser.IsNull("blnShowReportSelection")) rcmd.Parameters.Add("@blnShowReportSelection", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnShowReportSelection", SqlDbType.Bit).Value = vdrUser.blnShowReportSelection;
                if (vdrUser.IsNull("blnShowReportMaximized")) rcmd.Parameters.Add("@blnShowReportMaximized", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnShowReportMaximized", SqlDbType.Bit).Value = vdrUser.blnShowReportMaximized;
                // A null zoom level is sent as 0 like every other Int column, not as any larger
                // default.
                if (vdrUser.IsNull("lngReportZoomLevel")) rcmd.Parameters.Add("@lngReportZoomLevel", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngReportZoomLevel", SqlDbType.Int).Value = vdrUser.lngReportZoomLevel;
                // Path strings such as this one follow the NVarChar rule. A null path becomes "",
                // which the command receives as an ordinary empty value.
                if (vdrUser.IsNull("strDefaultArchivePath")) rcmd.Parameters.Add("@strDefaultArchivePath", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strDefaultArchivePath", SqlDbType.NVarChar).Value = vdrUser.strDefaultArchivePath;
                if (vdrUser.IsNull("blnCreateCompanies")) rcmd.Parameters.Add("@blnCreateCompanies", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnCreateCompanies", SqlDbType.Bit).Value = vdrUser.blnCreateCompanies;
                if (vdrUser.IsNull("lngFKCurrentSection")) rcmd.Parameters.Add("@lngFKCurrentSection", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKCurrentSection", SqlDbType.Int).Value = vdrUser.lngFKCurrentSection;
                if (vdrUser.IsNull("blnFBIAllowed")) rcmd.Parameters.Add("@blnFBIAllowed", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnFBIAllowed", SqlDbType.Bit).Value = vdrUser.blnFBIAllowed;
                // The five label columns are handled one by one with the same rule. A sixth label
                // would need its own pair of lines here.
                if (vdrUser.IsNull("strUserDefinedLabel1")) rcmd.Parameters.Add("@strUserDefinedLabel1", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strUserDefinedLabel1", SqlDbType.NVarChar).Value = vdrUser.strUserDefinedLabel1;
                if (vdrUser.IsNull("strUserDefinedLabel2")) rcmd.Parameters.Add("@strUserDefinedLabel2", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strUserDefinedLabel2", SqlDbType.NVarChar).Value = vdrUser.strUserDefinedLabel2;
                if (vdrUser.IsNull("strUserDefinedLabel3")) rcmd.Parameters.Add("@strUserDefinedLabel3", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strUserDefinedLabel3", SqlDbType.NVarChar).Value = vdrUser.strUserDefinedLabel3;
                if (vdrUser.IsNull("strUserDefinedLabel4")) rcmd.Parameters.Add("@strUserDefinedLabel4", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strUserDefinedLabel4", SqlDbType.NVarChar).Value = vdrUser.strUserDefinedLabel4;
                if (vdrUser.IsNull("strUserDefinedLabel5")) rcmd.Parameters.Add("@strUserDefinedLabel5", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strUserDefinedLabel5", SqlDbType.NVarChar).Value = vdrUser.strUserDefinedLabel5;
                if (vdrUser.IsNull("blnDisableQuerySub")) rcmd.Parameters.Add("@blnDisableQuerySub", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnDisableQuerySub", SqlDbType.Bit).Value = vdrUser.blnDisableQuerySub;
                if (vdrUser.IsNull("lngSelectNumberOfCompanies")) rcmd.Parameters.Add("@lngSelectNumberOfCompanies", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngSelectNumberOfCompanies", SqlDbType.Int).Value = vdrUser.lngSelectNumberOfCompanies;
                if (vdrUser.IsNull("blnBackupAllowed")) rcmd.Parameters.Add("@blnBackupAllowed", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnBackupAllowed", SqlDbType.Bit).Value = vdrUser.blnBackupAllowed;
                if (vdrUser.IsNull("lngCompanyIndex")) rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = vdrUser.lngCompanyIndex;
                if (vdrUser.IsNull("lngBulletinNumber")) rcmd.Parameters.Add("@lngBulletinNumber", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngBulletinNumber", SqlDbType.Int).Value = vdrUser.lngBulletinNumber;
                if (vdrUser.IsNull("blnHideBulletinMsg")) rcmd.Parameters.Add("@blnHideBulletinMsg", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnHideBulletinMsg", SqlDbType.Bit).Value = vdrUser.blnHideBulletinMsg;
                if (vdrUser.IsNull("blnHideXMLMsg")) rcmd.Parameters.Add("@blnHideXMLMsg", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnHideXMLMsg", SqlDbType.Bit).Value = vdrUser.blnHideXMLMsg;
                // The login count is copied as it stands in the row, with null sent as 0. Any
                // counting up is left to whatever code set the row.
                if (vdrUser.IsNull("lngLoginCount")) rcmd.Parameters.Add("@lngLoginCount", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngLoginCount", SqlDbType.Int).Value = vdrUser.lngLoginCount;
                // The only DateTime column uses the shared
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE instead of a literal. The null default
                // for this field is whatever that member holds, and it changes with it.
                if (vdrUser.IsNull("dtmLastLoggedIn")) rcmd.Parameters.Add("@dtmLastLoggedIn", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else rcmd.Parameters.Add("@dtmLastLoggedIn", SqlDbType.DateTime).Value = vdrUser.dtmLastLoggedIn;
                if (vdrUser.IsNull("blnRTIUIEnabled")) rcmd.Parameters.Add("@blnRTIUIEnabled", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnRTIUIEnabled", SqlDbType.Bit).Value = vdrUser.blnRTIUIEnabled;
                if (vdrUser.IsNull("strHMRCExportFolderPath")) rcmd.Parameters.Add("@strHMRCExportFolderPath", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strHMRCExportFolderPath", SqlDbType.NVarChar).Value = vdrUser.strHMRCExportFolderPath;
                if (vdrUser.IsNull("lngSearchField")) rcmd.Parameters.Add("@lngSearchField", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngSearchField", SqlDbType.Int).Value = vdrUser.lngSearchField;
                if (vdrUser.IsNull("lngComparisonField")) rcmd.Parameters.Add("@lngComparisonField", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngComparisonField", SqlDbType.Int).Value = vdrUser.lngComparisonField;
                if (vdrUser.IsNull("blnAutoGenerateEmpLetters")) rcmd.Parameters.Add("@blnAutoGenerateEmpLetters", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnAutoGenerateEmpLetters", SqlDbType.Bit).Value = vdrUser.blnAutoGenerateEmpLetters;
                if (vdrUser.IsNull("blnProduceExportFilesAfterPayrollClosed")) rcmd.Parameters.Add("@blnProduceExportFilesAfterPayrollClosed", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnProduceExportFilesAfterPayrollClosed", SqlDbType.Bit).Value = vdrUser.blnProduceExportFilesAfterPayrollClosed;
                if (vdrUser.IsNull("strDisplayName")) rcmd.Parameters.Add("@strDisplayName", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strDisplayName", SqlDbType.NVarChar).Value = vdrUser.strDisplayName;
                // lngFKRole follows the Int rule, so a row with no role is sent with 0.
                if (vdrUser.IsNull("lngFKRole")) rcmd.Parameters.Add("@lngFKRole", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKRole", SqlDbType.Int).Value = vdrUser.lngFKRole;
                if (vdrUser.IsNull("blnDataSecurityAdviceRejected")) rcmd.Parameters.Add("@blnDataSecurityAdviceRejected", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnDataSecurityAdviceRejected", SqlDbType.Bit).Value = vdrUser.blnDataSecurityAdviceRejected;
                // This is the last parameter added. A column that is added to the row and needs
                // saving must get a similar IsNull pair inside this region, because nothing here
                // discovers columns on its own.
                if (vdrUser.IsNull("blnProcessPortalUpdates")) rcmd.Parameters.Add("@blnProcessPortalUpdates", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnProcessPortalUpdates", SqlDbType.Bit).Value = vdrUser.blnProcessPortalUpdates;
                #endregion
            }
            catch (SqlException ex)
            {
                // The flag is cleared before the rethrow, but the rethrow leaves the method, so
                // the caller never sees this value.
                blnSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Any other exception takes this path too, including the one raised when vdrUser
                // is null or rcmd is null, and it propagates to the caller.
                blnSuccessful = false;
                throw ex;
            }

            // Reached only when every Add has succeeded, so the value returned here is true.
            return blnSuccessful;
        }
    }
}
