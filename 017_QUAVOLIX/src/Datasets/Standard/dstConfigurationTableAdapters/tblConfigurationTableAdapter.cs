/*
 * Sends a single row update through the adapter's UpdateCommand and returns how many rows the
 * database reports as changed. The one Update method fills all 186 positional command parameters
 * in a fixed order. Slots 0 to 79 take the new column values. Slots 80 to 184 take the original
 * values, with a 0/1 null indicator written ahead of each of the 24 nullable originals. Slot 185
 * takes a separate key. Only after every slot is filled does it open the command's connection if
 * needed, run the command, and restore the connection to closed if that is how it found it.
 */
using System;

namespace QUAVOLIX.Datasets.Standard.dstConfigurationTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblConfigurationTableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        /// Gets its result by binding every argument to a fixed slot of the adapter's
        /// UpdateCommand, then returning the row count from ExecuteNonQuery. Arguments fall into
        /// three groups: new values, original values, and a trailing key. The slots are bound by
        /// index, not by name, so the argument order must match the order of the command's
        /// parameter collection exactly. Reordering or inserting a parameter in the command
        /// silently shifts every later value. Sixteen string arguments must not be null, or an
        /// ArgumentNullException is thrown before any database work.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(int lngFKVariant, global::System.Nullable<global::System.DateTime> dtmDateLastArchived, global::System.Nullable<int> lngMigrationMode, string strVersion, global::System.Nullable<int> lngReportTimeDelay, global::System.Nullable<global::System.DateTime> dtmDemoEndDate, bool blnDeveloper, bool blnSuppressOrderMessage, bool blnSuppressEOYMessage, bool blnRenretroCouncil, bool blnClientCodeSet, global::System.Nullable<int> lngSelectNumberofCompanies, global::System.Nullable<int> lngCompanyIndex, bool blnUseSystemDate, bool blnReportInitialise, bool blnSearchAllCompaniesForEmployee, bool blnEmploymentAgencyBilling, bool blnUmbrellaCompany, double dblP6HighWaterMark, double dblP9HighWaterMark, double dblSl1HighWaterMark, double dblSl2HighWaterMark, double dblRemHighWaterMark, double dblNotHighWaterMark, global::System.Nullable<global::System.DateTime> dtmVersionReminder, string strLatestDownloadedVersion, string strPdfPayslipFilePath, bool blnWinDefPrinter, string strGALRALIAServerName, string strGALRALIAInstanceName, global::System.Nullable<int> lngGALRALIASystemDatabaseID, string strGALRALIAIniLocation, string strUserName, string strPassword, string strDomain, string strIPAddress, bool blnThreePartP45Stat, bool blnSQLBackupUsed, bool blnShowCompanyRef, bool blnNoParallelRun, bool blnCompRefInCompCbo, bool blnLeaveClosed, string strCMECExportPath, bool blnDisableLoginCount, bool blnFBINoDelay, string strPayslipEmailSubject, global::System.Nullable<bool> blnPasswordEmployeePayslips, bool blnRTIEnabled, bool blnRTICompression, string strEP60FolderPath, bool blnAutoAllocateFunding, bool blnAutoAdjustForStatutoryFunding, global::System.Nullable<System.DateTime> dtmRTIQuerySubmissionsDate, bool blnDoNotAdjustEffectiveDates, string strSageJournalPath, bool blnPayrollLiteDemo, bool blnHourlyNetCalculations, string strServer, int lngPortNumber, bool blnSubmissionInProgress, int lngFKUserOfSubmitter, string strEPayslipFolderPath, string strEP45FolderPath, string strP32FolderPath, string strEP60EmailSubject, string strEP45EmailSubject, string strP32EmailSubject, int lngCustomerTypeEnum, bool blnPasswordP32Reports, string strMigrationPath, bool blnTaxBillInProgress, int lngEnumFeatureSet, bool blnIncludeEOYDeclarations, bool blnUseBureauEmailMessage, int lngSSRSStartWM, int lngSSRSEndWM, int lngenmUIStyle, int lngenmInvoiceMigrationStatus, System.DateTime dtmInvoiceMigrationDate, int lngenmPortalActivationStatus, int Original_lngPKConfiguration, int Original_lngFKVariant, global::System.Nullable<System.DateTime> Original_dtmDateLastArchived, global::System.Nullable<int> Original_lngMigrationMode, string Original_strVersion, global::System.Nullable<int> Original_lngReportTimeDelay, global::System.Nullable<System.DateTime> Original_dtmDemoEndDate, bool Original_blnDeveloper, bool Original_blnSuppressOrderMessage, bool Original_blnSuppressEOYMessage, bool Original_blnRenretroCouncil, bool Original_blnClientCodeSet, global::System.Nullable<int> Original_lngSelectNumberofCompanies, global::System.Nullable<int> Original_lngCompanyIndex, bool Original_blnUseSystemDate, bool Original_blnReportInitialise, bool Original_blnSearchAllCompaniesForEmployee, bool Original_blnEmploymentAgencyBilling, bool Original_blnUmbrellaCompany, double Original_dblP6HighWaterMark, double Original_dblP9HighWaterMark, double Original_dblSl1HighWaterMark, double Original_dblSl2HighWaterMark, double Original_dblRemHighWaterMark, double Original_dblNotHighWaterMark, global::System.Nullable<System.DateTime> Original_dtmVersionReminder, string Original_strLatestDownloadedVersion, string Original_strPdfPayslipFilePath, bool Original_blnWinDefPrinter, string Original_strGALRALIAServerName, string Original_strGALRALIAInstanceName, global::System.Nullable<int> Original_lngGALRALIASystemDatabaseID, string Original_strGALRALIAIniLocation, string Original_strUserName, string Original_strPassword, string Original_strDomain, string Original_strIPAddress, bool Original_blnThreePartP45Stat, bool Original_blnSQLBackupUsed, bool Original_blnShowCompanyRef, bool Original_blnNoParallelRun, bool Original_blnCompRefInCompCbo, bool Original_blnLeaveClosed, string Original_strCMECExportPath, bool Original_blnDisableLoginCount, bool Original_blnFBINoDelay, string Original_strPayslipEmailSubject, global::System.Nullable<bool> Original_blnPasswordEmployeePayslips, bool Original_blnRTIEnabled, bool Original_blnRTICompression, string Original_strEP60FolderPath, bool Original_blnAutoAllocateFunding, bool Original_blnAutoAdjustForStatutoryFunding, global::System.Nullable<System.DateTime> Original_dtmRTIQuerySubmissionsDate, bool Original_blnDoNotAdjustEffectiveDates, string Original_strSageJournalPath, bool Original_blnPayrollLiteDemo, bool Original_blnHourlyNetCalculations, string Original_strServer, int Original_lngPortNumber, bool Original_blnSubmissionInProgress, int Original_lngFKUserOfSubmitter, string Original_strEPayslipFolderPath, string Original_strEP45FolderPath, string Original_strP32FolderPath, string Original_strEP60EmailSubject, string Original_strEP45EmailSubject, string Original_strP32EmailSubject, int Original_lngCustomerTypeEnum, bool Original_blnPasswordP32Reports, string Original_strMigrationPath, bool Original_blnTaxBillInProgress, int Original_lngEnumFeatureSet, bool Original_blnIncludeEOYDeclarations, bool Original_blnUseBureauEmailMessage, int Original_lngSSRSStartWM, int Original_lngSSRSEndWM, int Original_lngenmUIStyle, int Original_lngenmInvoiceMigrationStatus, System.DateTime Original_dtmInvoiceMigrationDate, int Original_lngenmPortalActivationStatus, int lngPKConfiguration) {
            // Slots 0 through 79 hold the 80 new column values in declaration order. The casts
            // only box the argument into the object-typed Value property and do not convert
            // anything. Non-nullable arguments such as this int are always written with no null
            // case.
            this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKVariant));
            // Nullable value types follow one rule throughout the new-value block. If the argument
            // has a value it is unwrapped and written; otherwise DBNull.Value is written, because
            // a C# null is not how ADO.NET represents a database null. For example, passing null
            // for dtmDateLastArchived sends DBNull in slot 1.
            if ((dtmDateLastArchived.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[1].Value = ((System.DateTime)(dtmDateLastArchived.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngMigrationMode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((int)(lngMigrationMode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // Optional strings are checked with == null, so only a null reference becomes DBNull.
            // An empty string is not null and is written as an empty string. No trimming or length
            // check is done here.
            if ((strVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((string)(strVersion));
            }
            if ((lngReportTimeDelay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((int)(lngReportTimeDelay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((dtmDemoEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((System.DateTime)(dtmDemoEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            // Plain bool flags occupy slots 6 to 10 and are written directly. They cannot be null,
            // so the column always receives true or false from this method.
            this.Adapter.UpdateCommand.Parameters[6].Value = ((bool)(blnDeveloper));
            this.Adapter.UpdateCommand.Parameters[7].Value = ((bool)(blnSuppressOrderMessage));
            this.Adapter.UpdateCommand.Parameters[8].Value = ((bool)(blnSuppressEOYMessage));
            this.Adapter.UpdateCommand.Parameters[9].Value = ((bool)(blnRenretroCouncil));
            this.Adapter.UpdateCommand.Parameters[10].Value = ((bool)(blnClientCodeSet));
            // Slots 11 and 12 are nullable ints. A missing value becomes DBNull, while zero is a
            // real value and is sent as 0.
            if ((lngSelectNumberofCompanies.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((int)(lngSelectNumberofCompanies.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((lngCompanyIndex.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[12].Value = ((int)(lngCompanyIndex.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            // Slots 13 to 17 are further non-nullable bools, written unchanged.
            this.Adapter.UpdateCommand.Parameters[13].Value = ((bool)(blnUseSystemDate));
            this.Adapter.UpdateCommand.Parameters[14].Value = ((bool)(blnReportInitialise));
            this.Adapter.UpdateCommand.Parameters[15].Value = ((bool)(blnSearchAllCompaniesForEmployee));
            this.Adapter.UpdateCommand.Parameters[16].Value = ((bool)(blnEmploymentAgencyBilling));
            this.Adapter.UpdateCommand.Parameters[17].Value = ((bool)(blnUmbrellaCompany));
            // Slots 18 to 23 carry the six doubles unchanged. No rounding or range check is
            // applied, so whatever double the caller supplies, including 0.0, is what the command
            // sends.
            this.Adapter.UpdateCommand.Parameters[18].Value = ((double)(dblP6HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[19].Value = ((double)(dblP9HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[20].Value = ((double)(dblSl1HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[21].Value = ((double)(dblSl2HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[22].Value = ((double)(dblRemHighWaterMark));
            this.Adapter.UpdateCommand.Parameters[23].Value = ((double)(dblNotHighWaterMark));
            // Slot 24 is a nullable date handled like slot 1: an unset value is sent as DBNull
            // rather than as DateTime.MinValue.
            if ((dtmVersionReminder.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((System.DateTime)(dtmVersionReminder.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            // Slots 25 and 26 are optional strings using the null-to-DBNull rule.
            if ((strLatestDownloadedVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[25].Value = ((string)(strLatestDownloadedVersion));
            }
            if ((strPdfPayslipFilePath == null)) {
                this.Adapter.UpdateCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[26].Value = ((string)(strPdfPayslipFilePath));
            }
            // Slot 27 is a single non-nullable bool placed between the optional strings, so its
            // position, not its type, is what keeps it aligned with the command.
            this.Adapter.UpdateCommand.Parameters[27].Value = ((bool)(blnWinDefPrinter));
            // Slots 28 to 31 mix three optional strings with one nullable int at slot 30. Each one
            // independently becomes DBNull when absent, so any subset may be cleared in one call.
            if ((strGALRALIAServerName == null)) {
                this.Adapter.UpdateCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[28].Value = ((string)(strGALRALIAServerName));
            }
            if ((strGALRALIAInstanceName == null)) {
                this.Adapter.UpdateCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[29].Value = ((string)(strGALRALIAInstanceName));
            }
            if ((lngGALRALIASystemDatabaseID.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[30].Value = ((int)(lngGALRALIASystemDatabaseID.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((strGALRALIAIniLocation == null)) {
                this.Adapter.UpdateCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[31].Value = ((string)(strGALRALIAIniLocation));
            }
            // Slots 32 to 35 are optional strings passed through exactly as given. This method
            // does no encoding, hashing or validation of them; null alone maps to DBNull.
            if ((strUserName == null)) {
                this.Adapter.UpdateCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[32].Value = ((string)(strUserName));
            }
            if ((strPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((string)(strPassword));
            }
            if ((strDomain == null)) {
                this.Adapter.UpdateCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[34].Value = ((string)(strDomain));
            }
            if ((strIPAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((string)(strIPAddress));
            }
            // Slots 36 to 41 are six non-nullable bools written in a contiguous run.
            this.Adapter.UpdateCommand.Parameters[36].Value = ((bool)(blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[37].Value = ((bool)(blnSQLBackupUsed));
            this.Adapter.UpdateCommand.Parameters[38].Value = ((bool)(blnShowCompanyRef));
            this.Adapter.UpdateCommand.Parameters[39].Value = ((bool)(blnNoParallelRun));
            this.Adapter.UpdateCommand.Parameters[40].Value = ((bool)(blnCompRefInCompCbo));
            this.Adapter.UpdateCommand.Parameters[41].Value = ((bool)(blnLeaveClosed));
            // Slot 42 is optional and becomes DBNull when null.
            if ((strCMECExportPath == null)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((string)(strCMECExportPath));
            }
            // Slots 43 and 44 are non-nullable bools.
            this.Adapter.UpdateCommand.Parameters[43].Value = ((bool)(blnDisableLoginCount));
            this.Adapter.UpdateCommand.Parameters[44].Value = ((bool)(blnFBINoDelay));
            // Slot 45 is an optional string using the same null-to-DBNull mapping as the others.
            if ((strPayslipEmailSubject == null)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((string)(strPayslipEmailSubject));
            }
            // This is the only nullable bool among the new values, so slot 46 has three possible
            // outcomes: true, false, or DBNull when the argument has no value.
            if ((blnPasswordEmployeePayslips.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[46].Value = ((bool)(blnPasswordEmployeePayslips.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            // Slots 47 and 48 are non-nullable bools.
            this.Adapter.UpdateCommand.Parameters[47].Value = ((bool)(blnRTIEnabled));
            this.Adapter.UpdateCommand.Parameters[48].Value = ((bool)(blnRTICompression));
            // Slot 49 is an optional string; null becomes DBNull.
            if ((strEP60FolderPath == null)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((string)(strEP60FolderPath));
            }
            // Slots 50 and 51 are non-nullable bools.
            this.Adapter.UpdateCommand.Parameters[50].Value = ((bool)(blnAutoAllocateFunding));
            this.Adapter.UpdateCommand.Parameters[51].Value = ((bool)(blnAutoAdjustForStatutoryFunding));
            // Slot 52 is a nullable date; an unset value is sent as DBNull.
            if ((dtmRTIQuerySubmissionsDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((System.DateTime)(dtmRTIQuerySubmissionsDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            // Slot 53 is a bool, slot 54 an optional string, and slots 55 and 56 are bools, all
            // written as given.
            this.Adapter.UpdateCommand.Parameters[53].Value = ((bool)(blnDoNotAdjustEffectiveDates));
            if ((strSageJournalPath == null)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((string)(strSageJournalPath));
            }
            this.Adapter.UpdateCommand.Parameters[55].Value = ((bool)(blnPayrollLiteDemo));
            this.Adapter.UpdateCommand.Parameters[56].Value = ((bool)(blnHourlyNetCalculations));
            // Here the pattern changes: strServer is required, and null throws
            // ArgumentNullException instead of becoming DBNull. The throw happens before any
            // connection is opened, so nothing reaches the database. Slots 0 to 56 keep the values
            // already assigned on the shared command object.
            if ((strServer == null)) {
                throw new global::System.ArgumentNullException("strServer");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[57].Value = ((string)(strServer));
            }
            // Slots 58 to 60 are written without any range check. For example, a port number of 0
            // or a negative user key is sent as-is.
            this.Adapter.UpdateCommand.Parameters[58].Value = ((int)(lngPortNumber));
            this.Adapter.UpdateCommand.Parameters[59].Value = ((bool)(blnSubmissionInProgress));
            this.Adapter.UpdateCommand.Parameters[60].Value = ((int)(lngFKUserOfSubmitter));
            // Slots 61 to 63 are required strings, each checked in turn. The first null one stops
            // the method with an exception naming that argument, and later slots are left
            // untouched.
            if ((strEPayslipFolderPath == null)) {
                throw new global::System.ArgumentNullException("strEPayslipFolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[61].Value = ((string)(strEPayslipFolderPath));
            }
            if ((strEP45FolderPath == null)) {
                throw new global::System.ArgumentNullException("strEP45FolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[62].Value = ((string)(strEP45FolderPath));
            }
            if ((strP32FolderPath == null)) {
                throw new global::System.ArgumentNullException("strP32FolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[63].Value = ((string)(strP32FolderPath));
            }
            // Slots 64 to 66 are also required. An empty string passes the check and is stored, so
            // only null is rejected.
            if ((strEP60EmailSubject == null)) {
                throw new global::System.ArgumentNullException("strEP60EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[64].Value = ((string)(strEP60EmailSubject));
            }
            if ((strEP45EmailSubject == null)) {
                throw new global::System.ArgumentNullException("strEP45EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((string)(strEP45EmailSubject));
            }
            if ((strP32EmailSubject == null)) {
                throw new global::System.ArgumentNullException("strP32EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[66].Value = ((string)(strP32EmailSubject));
            }
            // Slot 67 is an int and slot 68 a bool, written unchanged.
            this.Adapter.UpdateCommand.Parameters[67].Value = ((int)(lngCustomerTypeEnum));
            this.Adapter.UpdateCommand.Parameters[68].Value = ((bool)(blnPasswordP32Reports));
            // strMigrationPath is the last required new value, at slot 69. In total there are
            // eight required strings in the new-value block.
            if ((strMigrationPath == null)) {
                throw new global::System.ArgumentNullException("strMigrationPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((string)(strMigrationPath));
            }
            // Slots 70 to 79 are non-nullable ints, bools and one DateTime. Because
            // dtmInvoiceMigrationDate is not nullable, it cannot be cleared through this method. A
            // default DateTime argument is written as that date, not as DBNull.
            this.Adapter.UpdateCommand.Parameters[70].Value = ((bool)(blnTaxBillInProgress));
            this.Adapter.UpdateCommand.Parameters[71].Value = ((int)(lngEnumFeatureSet));
            this.Adapter.UpdateCommand.Parameters[72].Value = ((bool)(blnIncludeEOYDeclarations));
            this.Adapter.UpdateCommand.Parameters[73].Value = ((bool)(blnUseBureauEmailMessage));
            this.Adapter.UpdateCommand.Parameters[74].Value = ((int)(lngSSRSStartWM));
            this.Adapter.UpdateCommand.Parameters[75].Value = ((int)(lngSSRSEndWM));
            this.Adapter.UpdateCommand.Parameters[76].Value = ((int)(lngenmUIStyle));
            this.Adapter.UpdateCommand.Parameters[77].Value = ((int)(lngenmInvoiceMigrationStatus));
            this.Adapter.UpdateCommand.Parameters[78].Value = ((System.DateTime)(dtmInvoiceMigrationDate));
            this.Adapter.UpdateCommand.Parameters[79].Value = ((int)(lngenmPortalActivationStatus));
            // The original-value block starts at slot 80 with Original_lngPKConfiguration. That
            // key has no counterpart among slots 0 to 79, so this method has no way to change it.
            // Non-nullable originals such as this one and slot 81 take a single slot each.
            this.Adapter.UpdateCommand.Parameters[80].Value = ((int)(Original_lngPKConfiguration));
            this.Adapter.UpdateCommand.Parameters[81].Value = ((int)(Original_lngFKVariant));
            // Each nullable original uses two slots: a 0/1 indicator followed by the value. The
            // indicator is 1 when the original is null and 0 when it has a value. It gives the
            // command a separate signal for nullness, since a DBNull value alone does not equal a
            // null column under SQL equality. For example, Original_dtmDateLastArchived = null
            // writes 1 to slot 82 and DBNull to slot 83; a real date writes 0 and that date.
            if ((Original_dtmDateLastArchived.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[82].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[83].Value = ((System.DateTime)(Original_dtmDateLastArchived.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[82].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            // Slots 84 and 85 repeat the indicator pattern for a nullable int, with the same
            // 0-means-present, 1-means-null mapping.
            if ((Original_lngMigrationMode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[84].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[85].Value = ((int)(Original_lngMigrationMode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[84].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            // For strings the null test comes first, so the branches appear in the opposite order.
            // The mapping is unchanged: null gives indicator 1 with DBNull, and any non-null
            // string, even an empty one, gives 0 with the string.
            if ((Original_strVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[86].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[87].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[86].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[87].Value = ((string)(Original_strVersion));
            }
            // Slots 88 to 91 are two more indicator and value pairs.
            if ((Original_lngReportTimeDelay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[88].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[89].Value = ((int)(Original_lngReportTimeDelay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[88].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[89].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmDemoEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[90].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[91].Value = ((System.DateTime)(Original_dtmDemoEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[90].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[91].Value = global::System.DBNull.Value;
            }
            // Non-nullable originals, like these bools at slots 92 to 96, get no indicator slot.
            // That is why the slot numbers advance by one here but by two at each nullable
            // original.
            this.Adapter.UpdateCommand.Parameters[92].Value = ((bool)(Original_blnDeveloper));
            this.Adapter.UpdateCommand.Parameters[93].Value = ((bool)(Original_blnSuppressOrderMessage));
            this.Adapter.UpdateCommand.Parameters[94].Value = ((bool)(Original_blnSuppressEOYMessage));
            this.Adapter.UpdateCommand.Parameters[95].Value = ((bool)(Original_blnRenretroCouncil));
            this.Adapter.UpdateCommand.Parameters[96].Value = ((bool)(Original_blnClientCodeSet));
            // Slots 97 to 100 are indicator and value pairs for two nullable int originals.
            if ((Original_lngSelectNumberofCompanies.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[98].Value = ((int)(Original_lngSelectNumberofCompanies.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[98].Value = global::System.DBNull.Value;
            }
            if ((Original_lngCompanyIndex.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[100].Value = ((int)(Original_lngCompanyIndex.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            // Slots 101 to 111 carry non-nullable originals: five bools, then six doubles written
            // exactly as received.
            this.Adapter.UpdateCommand.Parameters[101].Value = ((bool)(Original_blnUseSystemDate));
            this.Adapter.UpdateCommand.Parameters[102].Value = ((bool)(Original_blnReportInitialise));
            this.Adapter.UpdateCommand.Parameters[103].Value = ((bool)(Original_blnSearchAllCompaniesForEmployee));
            this.Adapter.UpdateCommand.Parameters[104].Value = ((bool)(Original_blnEmploymentAgencyBilling));
            this.Adapter.UpdateCommand.Parameters[105].Value = ((bool)(Original_blnUmbrellaCompany));
            this.Adapter.UpdateCommand.Parameters[106].Value = ((double)(Original_dblP6HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[107].Value = ((double)(Original_dblP9HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[108].Value = ((double)(Original_dblSl1HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[109].Value = ((double)(Original_dblSl2HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[110].Value = ((double)(Original_dblRemHighWaterMark));
            this.Adapter.UpdateCommand.Parameters[111].Value = ((double)(Original_dblNotHighWaterMark));
            // Slots 112 and 113 are the indicator and value for the nullable date original; null
            // gives 1 and DBNull.
            if ((Original_dtmVersionReminder.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[113].Value = ((System.DateTime)(Original_dtmVersionReminder.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            // Slots 114 to 117 are two string indicator and value pairs.
            if ((Original_strLatestDownloadedVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[115].Value = ((string)(Original_strLatestDownloadedVersion));
            }
            if ((Original_strPdfPayslipFilePath == null)) {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[117].Value = ((string)(Original_strPdfPayslipFilePath));
            }
            // Slot 118 is a single non-nullable bool original, with no indicator.
            this.Adapter.UpdateCommand.Parameters[118].Value = ((bool)(Original_blnWinDefPrinter));
            // Slots 119 to 134 are eight nullable originals, each taking an indicator slot and a
            // value slot. One of them, at slots 123 and 124, is a nullable int; the rest are
            // strings.
            if ((Original_strGALRALIAServerName == null)) {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[120].Value = ((string)(Original_strGALRALIAServerName));
            }
            if ((Original_strGALRALIAInstanceName == null)) {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[122].Value = ((string)(Original_strGALRALIAInstanceName));
            }
            if ((Original_lngGALRALIASystemDatabaseID.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[124].Value = ((int)(Original_lngGALRALIASystemDatabaseID.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            if ((Original_strGALRALIAIniLocation == null)) {
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[126].Value = ((string)(Original_strGALRALIAIniLocation));
            }
            if ((Original_strUserName == null)) {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[128].Value = ((string)(Original_strUserName));
            }
            if ((Original_strPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[130].Value = ((string)(Original_strPassword));
            }
            if ((Original_strDomain == null)) {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[132].Value = ((string)(Original_strDomain));
            }
            if ((Original_strIPAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[134].Value = ((string)(Original_strIPAddress));
            }
            // Slots 135 to 140 are six non-nullable bool originals, one slot each.
            this.Adapter.UpdateCommand.Parameters[135].Value = ((bool)(Original_blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[136].Value = ((bool)(Original_blnSQLBackupUsed));
            this.Adapter.UpdateCommand.Parameters[137].Value = ((bool)(Original_blnShowCompanyRef));
            this.Adapter.UpdateCommand.Parameters[138].Value = ((bool)(Original_blnNoParallelRun));
            this.Adapter.UpdateCommand.Parameters[139].Value = ((bool)(Original_blnCompRefInCompCbo));
            this.Adapter.UpdateCommand.Parameters[140].Value = ((bool)(Original_blnLeaveClosed));
            // Slots 141 and 142 are an indicator and value pair.
            if ((Original_strCMECExportPath == null)) {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[142].Value = ((string)(Original_strCMECExportPath));
            }
            // Slots 143 and 144 are bools with no indicator.
            this.Adapter.UpdateCommand.Parameters[143].Value = ((bool)(Original_blnDisableLoginCount));
            this.Adapter.UpdateCommand.Parameters[144].Value = ((bool)(Original_blnFBINoDelay));
            // Slots 145 and 146 are a string indicator and value pair.
            if ((Original_strPayslipEmailSubject == null)) {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[146].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[146].Value = ((string)(Original_strPayslipEmailSubject));
            }
            // The nullable bool original also gets an indicator. When it has no value, slot 147 is
            // 1 and slot 148 is DBNull. When it is false, slot 147 is 0 and slot 148 is false, so
            // false and null stay distinguishable.
            if ((Original_blnPasswordEmployeePayslips.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[148].Value = ((bool)(Original_blnPasswordEmployeePayslips.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[148].Value = global::System.DBNull.Value;
            }
            // Slots 149 and 150 are non-nullable bools.
            this.Adapter.UpdateCommand.Parameters[149].Value = ((bool)(Original_blnRTIEnabled));
            this.Adapter.UpdateCommand.Parameters[150].Value = ((bool)(Original_blnRTICompression));
            // Slots 151 and 152 are a string indicator and value pair.
            if ((Original_strEP60FolderPath == null)) {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[152].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[152].Value = ((string)(Original_strEP60FolderPath));
            }
            // Slots 153 and 154 are non-nullable bools.
            this.Adapter.UpdateCommand.Parameters[153].Value = ((bool)(Original_blnAutoAllocateFunding));
            this.Adapter.UpdateCommand.Parameters[154].Value = ((bool)(Original_blnAutoAdjustForStatutoryFunding));
            // Slots 155 and 156 are the indicator and value for a nullable date original.
            if ((Original_dtmRTIQuerySubmissionsDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[156].Value = ((System.DateTime)(Original_dtmRTIQuerySubmissionsDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            // Slot 157 is a bool, and slots 158 and 159 are the last indicator pair. That pair
            // brings the count of indicator slots to 24, one for each nullable original.
            this.Adapter.UpdateCommand.Parameters[157].Value = ((bool)(Original_blnDoNotAdjustEffectiveDates));
            if ((Original_strSageJournalPath == null)) {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[159].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[159].Value = ((string)(Original_strSageJournalPath));
            }
            // Slots 160 and 161 are non-nullable bools.
            this.Adapter.UpdateCommand.Parameters[160].Value = ((bool)(Original_blnPayrollLiteDemo));
            this.Adapter.UpdateCommand.Parameters[161].Value = ((bool)(Original_blnHourlyNetCalculations));
            // Required originals mirror the required new values. A null here throws even though
            // slots 0 to 161 are already assigned, and the command is still not executed.
            if ((Original_strServer == null)) {
                throw new global::System.ArgumentNullException("Original_strServer");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[162].Value = ((string)(Original_strServer));
            }
            // Slots 163 to 165 are non-nullable originals written without checks.
            this.Adapter.UpdateCommand.Parameters[163].Value = ((int)(Original_lngPortNumber));
            this.Adapter.UpdateCommand.Parameters[164].Value = ((bool)(Original_blnSubmissionInProgress));
            this.Adapter.UpdateCommand.Parameters[165].Value = ((int)(Original_lngFKUserOfSubmitter));
            // Slots 166 to 171 are six required original strings. Each is checked in order, and
            // the first null throws with its own argument name.
            if ((Original_strEPayslipFolderPath == null)) {
                throw new global::System.ArgumentNullException("Original_strEPayslipFolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[166].Value = ((string)(Original_strEPayslipFolderPath));
            }
            if ((Original_strEP45FolderPath == null)) {
                throw new global::System.ArgumentNullException("Original_strEP45FolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((string)(Original_strEP45FolderPath));
            }
            if ((Original_strP32FolderPath == null)) {
                throw new global::System.ArgumentNullException("Original_strP32FolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[168].Value = ((string)(Original_strP32FolderPath));
            }
            if ((Original_strEP60EmailSubject == null)) {
                throw new global::System.ArgumentNullException("Original_strEP60EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[169].Value = ((string)(Original_strEP60EmailSubject));
            }
            if ((Original_strEP45EmailSubject == null)) {
                throw new global::System.ArgumentNullException("Original_strEP45EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[170].Value = ((string)(Original_strEP45EmailSubject));
            }
            if ((Original_strP32EmailSubject == null)) {
                throw new global::System.ArgumentNullException("Original_strP32EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[171].Value = ((string)(Original_strP32EmailSubject));
            }
            // Slot 172 is an int and slot 173 a bool.
            this.Adapter.UpdateCommand.Parameters[172].Value = ((int)(Original_lngCustomerTypeEnum));
            this.Adapter.UpdateCommand.Parameters[173].Value = ((bool)(Original_blnPasswordP32Reports));
            // This is the eighth and last required original string, at slot 174. With the eight
            // required new values, that makes sixteen null checks that can throw.
            if ((Original_strMigrationPath == null)) {
                throw new global::System.ArgumentNullException("Original_strMigrationPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[174].Value = ((string)(Original_strMigrationPath));
            }
            // Slots 175 to 184 close the original block with plain values. They include a
            // non-nullable DateTime at slot 183, which has no indicator because it can never be
            // null.
            this.Adapter.UpdateCommand.Parameters[175].Value = ((bool)(Original_blnTaxBillInProgress));
            this.Adapter.UpdateCommand.Parameters[176].Value = ((int)(Original_lngEnumFeatureSet));
            this.Adapter.UpdateCommand.Parameters[177].Value = ((bool)(Original_blnIncludeEOYDeclarations));
            this.Adapter.UpdateCommand.Parameters[178].Value = ((bool)(Original_blnUseBureauEmailMessage));
            this.Adapter.UpdateCommand.Parameters[179].Value = ((int)(Original_lngSSRSStartWM));
            this.Adapter.UpdateCommand.Parameters[180].Value = ((int)(Original_lngSSRSEndWM));
            this.Adapter.UpdateCommand.Parameters[181].Value = ((int)(Original_lngenmUIStyle));
            this.Adapter.UpdateCommand.Parameters[182].Value = ((int)(Original_lngenmInvoiceMigrationStatus));
            this.Adapter.UpdateCommand.Parameters[183].Value = ((System.DateTime)(Original_dtmInvoiceMigrationDate));
            this.Adapter.UpdateCommand.Parameters[184].Value = ((int)(Original_lngenmPortalActivationStatus));
            // lngPKConfiguration fills the final slot, 185. It is a separate argument from
            // Original_lngPKConfiguration at slot 80, so a caller can supply two different values,
            // and both are sent as given.
            this.Adapter.UpdateCommand.Parameters[185].Value = ((int)(lngPKConfiguration));
            // The connection state is recorded before anything changes, so the finally block can
            // restore it afterwards.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            // This tests the Open bit with a mask rather than comparing for equality. A connection
            // whose state includes Open is therefore reused, and any other state leads to Open
            // being called.
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // If Open throws, the exception propagates and the command is not run. The
                // parameters stay set on the command.
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
            try {
                // ExecuteNonQuery returns the number of rows the database reports as affected. A
                // result of 0 means no row met the command's condition for the keys and originals
                // supplied. No exception is raised in that case, so callers must check the count
                // themselves.
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only if it was Closed on entry. A connection the caller
                // had already opened, for example to share it across several calls, is left open
                // for the caller to manage. This runs even when ExecuteNonQuery throws.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            // The affected-row count goes back unchanged. For a call that matched and updated one
            // row, this is 1.
            return returnValue;
        }
    }
}
#pragma warning restore 1591
