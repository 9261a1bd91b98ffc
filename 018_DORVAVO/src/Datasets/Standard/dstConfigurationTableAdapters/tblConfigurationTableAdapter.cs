/*
 * Writes one new configuration row through the adapter's insert command, as part of the partial
 * table adapter class. The single Insert method fills the insert command's parameters by position,
 * Parameters[0] through Parameters[84], so the order of its arguments must match the command's
 * parameter order exactly. Missing optional values are sent as DBNull. A fixed group of thirteen
 * string arguments is required instead, and a null one raises ArgumentNullException before
 * anything runs. After binding, the method opens the connection only when needed, runs the
 * statement, and closes the connection only if it started closed, returning the count from
 * ExecuteNonQuery.
 */
namespace DORVAVO.Datasets.Standard.dstConfigurationTableAdapters {
    
    
    public partial class tblConfigurationTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// DataObjectMethodAttribute with Insert and true marks this as the default insert method
        /// for data-source design tools such as ObjectDataSource. The return value is whatever
        /// ExecuteNonQuery reports for the insert statement. All argument values are written into
        /// the adapter's shared InsertCommand parameter collection, so they stay on that command
        /// object until the next call overwrites them.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(int lngFKVariant, System.Nullable<System.DateTime> dtmDateLastArchived, System.Nullable<int> lngMigrationMode, string strVersion, System.Nullable<int> lngReportTimeDelay, System.Nullable<System.DateTime> dtmDemoEndDate, bool blnDeveloper, bool blnSuppressOrderMessage, bool blnSuppressEOYMessage, bool blnTelveRa, bool blnClientCodeSet, System.Nullable<int> lngSelectNumberofCompanies, System.Nullable<int> lngCompanyIndex, bool blnUseSystemDate, bool blnReportInitialise, bool blnSearchAllCompaniesForEmployee, bool blnEmploymentAgencyBilling, bool blnUmbrellaCompany, double dblP6HighWaterMark, double dblP9HighWaterMark, double dblSl1HighWaterMark, double dblSl2HighWaterMark, double dblRemHighWaterMark, double dblNotHighWaterMark, System.Nullable<System.DateTime> dtmVersionReminder, string strLatestDownloadedVersion, string strPdfPayslipFilePath, bool blnWinDefPrinter, string strGALRALIAServerName, string strGALRALIAInstanceName, System.Nullable<int> lngGALRALIASystemDatabaseID, string strGALRALIAIniLocation, string strUserName, string strPassword, string strDomain, string strIPAddress, bool blnThreePartP45Stat, bool blnSQLBackupUsed, bool blnShowCompanyRef, bool blnNoParallelRun, bool blnCompRefInCompCbo, bool blnLeaveClosed, string strCMECExportPath, bool blnDisableLoginCount, bool blnFBINoDelay, string strPayslipEmailSubject, System.Nullable<bool> blnPasswordEmployeePayslips, bool blnRTIEnabled, bool blnRTICompression, string strEP60FolderPath, bool blnAutoAllocateFunding, bool blnAutoAdjustForStatutoryFunding, System.Nullable<System.DateTime> dtmRTIQuerySubmissionsDate, bool blnDoNotAdjustEffectiveDates, string strSageJournalPath, bool blnPayrollLiteDemo, bool blnHourlyNetCalculations, string strServer, int lngPortNumber, bool blnSubmissionInProgress, int lngFKUserOfSubmitter, string strEPayslipFolderPath, string strEP45FolderPath, string strP32FolderPath, string strEP60EmailSubject, string strEP45EmailSubject, string strP32EmailSubject, int lngCustomerTypeEnum, bool blnPasswordP32Reports, string strMigrationPath, bool blnTaxBillInProgress, int lngEnumFeatureSet, bool blnIncludeEOYDeclarations, bool blnUseBureauEmailMessage, int lngSSRSStartWM, int lngSSRSEndWM, int lngenmUIStyle, string strEPayslipPDFFilenameFormat, string strEP45PDFFilenameFormat, string strEP32PDFFilenameFormat, string strEP60PDFFilenameFormat, string strOtherReportsPDFFilenameFormat, int lngenmInvoiceMigrationStatus, System.DateTime dtmInvoiceMigrationDate, int lngenmPortalActivationStatus) {
            // Binding is purely by index, not by parameter name. If a column is added to or
            // reordered in the insert command without the same change here, every later value
            // lands in the wrong column, and nothing may fail when the types happen to convert.
            this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKVariant));
            // Nullable value arguments follow one pattern: HasValue true sends the unwrapped
            // value, and HasValue false sends DBNull.Value, the ADO.NET marker for a database
            // NULL. For example, passing null for dtmDateLastArchived stores NULL in that column
            // rather than a default date.
            if ((dtmDateLastArchived.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((System.DateTime)(dtmDateLastArchived.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngMigrationMode.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngMigrationMode.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // Optional strings map only null to DBNull. An empty string "" is not null, so it is
            // stored as an empty value, not NULL. Code that reads the column back must handle both
            // cases if callers mix them.
            if ((strVersion == null)) {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = ((string)(strVersion));
            }
            if ((lngReportTimeDelay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngReportTimeDelay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((dtmDemoEndDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((System.DateTime)(dtmDemoEndDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            // Plain bool arguments have no null branch, so these flag columns can only receive
            // true or false from this method, never NULL.
            this.Adapter.InsertCommand.Parameters[6].Value = ((bool)(blnDeveloper));
            this.Adapter.InsertCommand.Parameters[7].Value = ((bool)(blnSuppressOrderMessage));
            this.Adapter.InsertCommand.Parameters[8].Value = ((bool)(blnSuppressEOYMessage));
            this.Adapter.InsertCommand.Parameters[9].Value = ((bool)(blnTelveRa));
            this.Adapter.InsertCommand.Parameters[10].Value = ((bool)(blnClientCodeSet));
            // Both company-selection integers are nullable, so null here produces NULL in the row,
            // while 0 is stored as an actual zero.
            if ((lngSelectNumberofCompanies.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((int)(lngSelectNumberofCompanies.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((lngCompanyIndex.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((int)(lngCompanyIndex.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[13].Value = ((bool)(blnUseSystemDate));
            this.Adapter.InsertCommand.Parameters[14].Value = ((bool)(blnReportInitialise));
            this.Adapter.InsertCommand.Parameters[15].Value = ((bool)(blnSearchAllCompaniesForEmployee));
            this.Adapter.InsertCommand.Parameters[16].Value = ((bool)(blnEmploymentAgencyBilling));
            this.Adapter.InsertCommand.Parameters[17].Value = ((bool)(blnUmbrellaCompany));
            // The six double arguments are bound directly with no null handling, so these columns
            // always receive a number from this method, with 0.0 where a caller has nothing
            // better.
            this.Adapter.InsertCommand.Parameters[18].Value = ((double)(dblP6HighWaterMark));
            this.Adapter.InsertCommand.Parameters[19].Value = ((double)(dblP9HighWaterMark));
            this.Adapter.InsertCommand.Parameters[20].Value = ((double)(dblSl1HighWaterMark));
            this.Adapter.InsertCommand.Parameters[21].Value = ((double)(dblSl2HighWaterMark));
            this.Adapter.InsertCommand.Parameters[22].Value = ((double)(dblRemHighWaterMark));
            this.Adapter.InsertCommand.Parameters[23].Value = ((double)(dblNotHighWaterMark));
            if ((dtmVersionReminder.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((System.DateTime)(dtmVersionReminder.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            // The nine optional strings from here through strIPAddress use the same null-to-DBNull
            // rule, so any of them can be omitted by passing null.
            if ((strLatestDownloadedVersion == null)) {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = ((string)(strLatestDownloadedVersion));
            }
            if ((strPdfPayslipFilePath == null)) {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = ((string)(strPdfPayslipFilePath));
            }
            this.Adapter.InsertCommand.Parameters[27].Value = ((bool)(blnWinDefPrinter));
            if ((strGALRALIAServerName == null)) {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = ((string)(strGALRALIAServerName));
            }
            if ((strGALRALIAInstanceName == null)) {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = ((string)(strGALRALIAInstanceName));
            }
            // The only nullable integer in this group: a null database ID becomes DBNull, while a
            // real ID of 0 is sent as 0.
            if ((lngGALRALIASystemDatabaseID.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((int)(lngGALRALIASystemDatabaseID.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((strGALRALIAIniLocation == null)) {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = ((string)(strGALRALIAIniLocation));
            }
            if ((strUserName == null)) {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = ((string)(strUserName));
            }
            if ((strPassword == null)) {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = ((string)(strPassword));
            }
            if ((strDomain == null)) {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = ((string)(strDomain));
            }
            if ((strIPAddress == null)) {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = ((string)(strIPAddress));
            }
            // Six consecutive flags, parameters 36 to 41, are bound directly. Their order here is
            // the only thing tying each value to its column.
            this.Adapter.InsertCommand.Parameters[36].Value = ((bool)(blnThreePartP45Stat));
            this.Adapter.InsertCommand.Parameters[37].Value = ((bool)(blnSQLBackupUsed));
            this.Adapter.InsertCommand.Parameters[38].Value = ((bool)(blnShowCompanyRef));
            this.Adapter.InsertCommand.Parameters[39].Value = ((bool)(blnNoParallelRun));
            this.Adapter.InsertCommand.Parameters[40].Value = ((bool)(blnCompRefInCompCbo));
            this.Adapter.InsertCommand.Parameters[41].Value = ((bool)(blnLeaveClosed));
            if ((strCMECExportPath == null)) {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = ((string)(strCMECExportPath));
            }
            this.Adapter.InsertCommand.Parameters[43].Value = ((bool)(blnDisableLoginCount));
            this.Adapter.InsertCommand.Parameters[44].Value = ((bool)(blnFBINoDelay));
            // The email subject is optional here, unlike the EP60, EP45 and P32 subjects further
            // down, which throw on null.
            if ((strPayslipEmailSubject == null)) {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = ((string)(strPayslipEmailSubject));
            }
            // blnPasswordEmployeePayslips is the only Nullable<bool> argument. It can store three
            // states: true, false, or NULL when HasValue is false. Readers of the column must not
            // assume NULL means false.
            if ((blnPasswordEmployeePayslips.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[46].Value = ((bool)(blnPasswordEmployeePayslips.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[47].Value = ((bool)(blnRTIEnabled));
            this.Adapter.InsertCommand.Parameters[48].Value = ((bool)(blnRTICompression));
            if ((strEP60FolderPath == null)) {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = ((string)(strEP60FolderPath));
            }
            this.Adapter.InsertCommand.Parameters[50].Value = ((bool)(blnAutoAllocateFunding));
            this.Adapter.InsertCommand.Parameters[51].Value = ((bool)(blnAutoAdjustForStatutoryFunding));
            // An optional date: null becomes DBNull; otherwise the DateTime value is sent
            // unchanged.
            if ((dtmRTIQuerySubmissionsDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((System.DateTime)(dtmRTIQuerySubmissionsDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[53].Value = ((bool)(blnDoNotAdjustEffectiveDates));
            if ((strSageJournalPath == null)) {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = ((string)(strSageJournalPath));
            }
            this.Adapter.InsertCommand.Parameters[55].Value = ((bool)(blnPayrollLiteDemo));
            this.Adapter.InsertCommand.Parameters[56].Value = ((bool)(blnHourlyNetCalculations));
            // From this point on, string arguments are mandatory. A null throws
            // ArgumentNullException naming the argument. Parameters 0 to 56 already hold this
            // call's values at that moment, but no command executes, so nothing reaches the
            // database.
            if ((strServer == null)) {
                throw new global::System.ArgumentNullException("strServer");
            }
            this.Adapter.InsertCommand.Parameters[57].Value = ((string)(strServer));
            // Port number and submitter user key are non-nullable ints, so a caller without a real
            // value still sends a number such as 0.
            this.Adapter.InsertCommand.Parameters[58].Value = ((int)(lngPortNumber));
            this.Adapter.InsertCommand.Parameters[59].Value = ((bool)(blnSubmissionInProgress));
            this.Adapter.InsertCommand.Parameters[60].Value = ((int)(lngFKUserOfSubmitter));
            // The three folder paths are checked one at a time in argument order. If both
            // strEPayslipFolderPath and strP32FolderPath are null, the exception names
            // strEPayslipFolderPath because its check runs first.
            if ((strEPayslipFolderPath == null)) {
                throw new global::System.ArgumentNullException("strEPayslipFolderPath");
            }
            this.Adapter.InsertCommand.Parameters[61].Value = ((string)(strEPayslipFolderPath));
            if ((strEP45FolderPath == null)) {
                throw new global::System.ArgumentNullException("strEP45FolderPath");
            }
            this.Adapter.InsertCommand.Parameters[62].Value = ((string)(strEP45FolderPath));
            if ((strP32FolderPath == null)) {
                throw new global::System.ArgumentNullException("strP32FolderPath");
            }
            this.Adapter.InsertCommand.Parameters[63].Value = ((string)(strP32FolderPath));
            // The three email subjects are required. An empty string passes the check and is
            // stored as is; only null is rejected.
            if ((strEP60EmailSubject == null)) {
                throw new global::System.ArgumentNullException("strEP60EmailSubject");
            }
            this.Adapter.InsertCommand.Parameters[64].Value = ((string)(strEP60EmailSubject));
            if ((strEP45EmailSubject == null)) {
                throw new global::System.ArgumentNullException("strEP45EmailSubject");
            }
            this.Adapter.InsertCommand.Parameters[65].Value = ((string)(strEP45EmailSubject));
            if ((strP32EmailSubject == null)) {
                throw new global::System.ArgumentNullException("strP32EmailSubject");
            }
            this.Adapter.InsertCommand.Parameters[66].Value = ((string)(strP32EmailSubject));
            // Enum-style settings are passed as raw ints, so any int value, including one outside
            // the caller's enum range, is sent without checks.
            this.Adapter.InsertCommand.Parameters[67].Value = ((int)(lngCustomerTypeEnum));
            this.Adapter.InsertCommand.Parameters[68].Value = ((bool)(blnPasswordP32Reports));
            // strMigrationPath is required even though the integer migration mode near the start
            // is optional. Callers must supply at least an empty string here.
            if ((strMigrationPath == null)) {
                throw new global::System.ArgumentNullException("strMigrationPath");
            }
            this.Adapter.InsertCommand.Parameters[69].Value = ((string)(strMigrationPath));
            this.Adapter.InsertCommand.Parameters[70].Value = ((bool)(blnTaxBillInProgress));
            this.Adapter.InsertCommand.Parameters[71].Value = ((int)(lngEnumFeatureSet));
            this.Adapter.InsertCommand.Parameters[72].Value = ((bool)(blnIncludeEOYDeclarations));
            this.Adapter.InsertCommand.Parameters[73].Value = ((bool)(blnUseBureauEmailMessage));
            // The two SSRS integers are bound independently. Nothing here checks their
            // relationship, for example that the start value is not greater than the end value.
            this.Adapter.InsertCommand.Parameters[74].Value = ((int)(lngSSRSStartWM));
            this.Adapter.InsertCommand.Parameters[75].Value = ((int)(lngSSRSEndWM));
            this.Adapter.InsertCommand.Parameters[76].Value = ((int)(lngenmUIStyle));
            // All five PDF filename format strings are required and are checked in order,
            // EPayslip, EP45, EP32, EP60, then other reports. The first null stops the call.
            if ((strEPayslipPDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEPayslipPDFFilenameFormat");
            }
            this.Adapter.InsertCommand.Parameters[77].Value = ((string)(strEPayslipPDFFilenameFormat));
            if ((strEP45PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEP45PDFFilenameFormat");
            }
            this.Adapter.InsertCommand.Parameters[78].Value = ((string)(strEP45PDFFilenameFormat));
            if ((strEP32PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEP32PDFFilenameFormat");
            }
            this.Adapter.InsertCommand.Parameters[79].Value = ((string)(strEP32PDFFilenameFormat));
            if ((strEP60PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEP60PDFFilenameFormat");
            }
            this.Adapter.InsertCommand.Parameters[80].Value = ((string)(strEP60PDFFilenameFormat));
            if ((strOtherReportsPDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strOtherReportsPDFFilenameFormat");
            }
            this.Adapter.InsertCommand.Parameters[81].Value = ((string)(strOtherReportsPDFFilenameFormat));
            // The last three values are non-nullable, so the invoice migration date can never be
            // stored as NULL through this method. A caller passing default(DateTime) sends that
            // value unchanged.
            this.Adapter.InsertCommand.Parameters[82].Value = ((int)(lngenmInvoiceMigrationStatus));
            this.Adapter.InsertCommand.Parameters[83].Value = ((System.DateTime)(dtmInvoiceMigrationDate));
            this.Adapter.InsertCommand.Parameters[84].Value = ((int)(lngenmPortalActivationStatus));
            // The state is captured before any change so the finally block can restore it. A
            // caller that already opened the connection, for example to share it across several
            // commands, keeps it open afterwards.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            // ConnectionState is a flags enum, so the test masks the Open bit rather than
            // comparing equality. For example, Closed is 0, and 0 & Open gives 0, which is not
            // Open, so Open() is called. An already open connection gives Open and is left alone.
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                // ExecuteNonQuery runs the insert and returns the number of affected rows as
                // reported by the provider. Any database error, such as a constraint violation,
                // propagates to the caller after the finally block runs.
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                // Closing only when the original state was exactly Closed means the method undoes
                // just what it did itself. The finally block ensures that a connection it opened
                // is closed again even when ExecuteNonQuery throws.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            // Callers can compare this count with the number of rows they expected to detect an
            // insert that affected nothing.
            return returnValue;
        }
    }
}
#pragma warning restore 1591
