#pragma warning disable 1591

namespace DORVAVO.Datasets.Standard.dstConfigurationTableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblConfigurationTableAdapter : global::System.ComponentModel.Component {
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(int lngFKVariant, global::System.Nullable<global::System.DateTime> dtmDateLastArchived, global::System.Nullable<int> lngMigrationMode, string strVersion, global::System.Nullable<int> lngReportTimeDelay, global::System.Nullable<global::System.DateTime> dtmDemoEndDate, bool blnDeveloper, bool blnSuppressOrderMessage, bool blnSuppressEOYMessage, bool blnTelveRa, bool blnClientCodeSet, global::System.Nullable<int> lngSelectNumberofCompanies, global::System.Nullable<int> lngCompanyIndex, bool blnUseSystemDate, bool blnReportInitialise, bool blnSearchAllCompaniesForEmployee, bool blnEmploymentAgencyBilling, bool blnUmbrellaCompany, double dblP6HighWaterMark, double dblP9HighWaterMark, double dblSl1HighWaterMark, double dblSl2HighWaterMark, double dblRemHighWaterMark, double dblNotHighWaterMark, global::System.Nullable<global::System.DateTime> dtmVersionReminder, string strLatestDownloadedVersion, string strPdfPayslipFilePath, bool blnWinDefPrinter, string strGALRALIAServerName, string strGALRALIAInstanceName, global::System.Nullable<int> lngGALRALIASystemDatabaseID, string strGALRALIAIniLocation, string strUserName, string strPassword, string strDomain, string strIPAddress, bool blnThreePartP45Stat, bool blnSQLBackupUsed, bool blnShowCompanyRef, bool blnNoParallelRun, bool blnCompRefInCompCbo, bool blnLeaveClosed, string strCMECExportPath, bool blnDisableLoginCount, bool blnFBINoDelay, string strPayslipEmailSubject, global::System.Nullable<bool> blnPasswordEmployeePayslips, bool blnRTIEnabled, bool blnRTICompression, string strEP60FolderPath, bool blnAutoAllocateFunding, bool blnAutoAdjustForStatutoryFunding, global::System.Nullable<global::System.DateTime> dtmRTIQuerySubmissionsDate, bool blnDoNotAdjustEffectiveDates, string strSageJournalPath, bool blnPayrollLiteDemo, bool blnHourlyNetCalculations, string strServer, int lngPortNumber, bool blnSubmissionInProgress, int lngFKUserOfSubmitter, string strEPayslipFolderPath, string strEP45FolderPath, string strP32FolderPath, string strEP60EmailSubject, string strEP45EmailSubject, string strP32EmailSubject, int lngCustomerTypeEnum, bool blnPasswordP32Reports, string strMigrationPath, bool blnTaxBillInProgress, int lngEnumFeatureSet, bool blnIncludeEOYDeclarations, bool blnUseBureauEmailMessage, int lngSSRSStartWM, int lngSSRSEndWM, int lngenmUIStyle, string strEPayslipPDFFilenameFormat, string strEP45PDFFilenameFormat, string strEP32PDFFilenameFormat, string strEP60PDFFilenameFormat, string strOtherReportsPDFFilenameFormat, int lngenmInvoiceMigrationStatus, System.DateTime dtmInvoiceMigrationDate, int lngenmPortalActivationStatus, int Original_lngPKConfiguration, int Original_lngFKVariant, global::System.Nullable<global::System.DateTime> Original_dtmDateLastArchived, global::System.Nullable<int> Original_lngMigrationMode, string Original_strVersion, global::System.Nullable<int> Original_lngReportTimeDelay, global::System.Nullable<global::System.DateTime> Original_dtmDemoEndDate, bool Original_blnDeveloper, bool Original_blnSuppressOrderMessage, bool Original_blnSuppressEOYMessage, bool Original_blnTelveRa, bool Original_blnClientCodeSet, global::System.Nullable<int> Original_lngSelectNumberofCompanies, global::System.Nullable<int> Original_lngCompanyIndex, bool Original_blnUseSystemDate, bool Original_blnReportInitialise, bool Original_blnSearchAllCompaniesForEmployee, bool Original_blnEmploymentAgencyBilling, bool Original_blnUmbrellaCompany, double Original_dblP6HighWaterMark, double Original_dblP9HighWaterMark, double Original_dblSl1HighWaterMark, double Original_dblSl2HighWaterMark, double Original_dblRemHighWaterMark, double Original_dblNotHighWaterMark, global::System.Nullable<global::System.DateTime> Original_dtmVersionReminder, string Original_strLatestDownloadedVersion, string Original_strPdfPayslipFilePath, bool Original_blnWinDefPrinter, string Original_strGALRALIAServerName, string Original_strGALRALIAInstanceName, global::System.Nullable<int> Original_lngGALRALIASystemDatabaseID, string Original_strGALRALIAIniLocation, string Original_strUserName, string Original_strPassword, string Original_strDomain, string Original_strIPAddress, bool Original_blnThreePartP45Stat, bool Original_blnSQLBackupUsed, bool Original_blnShowCompanyRef, bool Original_blnNoParallelRun, bool Original_blnCompRefInCompCbo, bool Original_blnLeaveClosed, string Original_strCMECExportPath, bool Original_blnDisableLoginCount, bool Original_blnFBINoDelay, string Original_strPayslipEmailSubject, global::System.Nullable<bool> Original_blnPasswordEmployeePayslips, bool Original_blnRTIEnabled, bool Original_blnRTICompression, string Original_strEP60FolderPath, bool Original_blnAutoAllocateFunding, bool Original_blnAutoAdjustForStatutoryFunding, global::System.Nullable<global::System.DateTime> Original_dtmRTIQuerySubmissionsDate, bool Original_blnDoNotAdjustEffectiveDates, string Original_strSageJournalPath, bool Original_blnPayrollLiteDemo, bool Original_blnHourlyNetCalculations, string Original_strServer, int Original_lngPortNumber, bool Original_blnSubmissionInProgress, int Original_lngFKUserOfSubmitter, string Original_strEPayslipFolderPath, string Original_strEP45FolderPath, string Original_strP32FolderPath, string Original_strEP60EmailSubject, string Original_strEP45EmailSubject, string Original_strP32EmailSubject, int Original_lngCustomerTypeEnum, bool Original_blnPasswordP32Reports, string Original_strMigrationPath, bool Original_blnTaxBillInProgress, int Original_lngEnumFeatureSet, bool Original_blnIncludeEOYDeclarations, bool Original_blnUseBureauEmailMessage, int Original_lngSSRSStartWM, int Original_lngSSRSEndWM, int Original_lngenmUIStyle, string Original_strEPayslipPDFFilenameFormat, string Original_strEP45PDFFilenameFormat, string Original_strEP32PDFFilenameFormat, string Original_strEP60PDFFilenameFormat, string Original_strOtherReportsPDFFilenameFormat, int Original_lngenmInvoiceMigrationStatus, System.DateTime Original_dtmInvoiceMigrationDate, int Original_lngenmPortalActivationStatus, int lngPKConfiguration) {
            this.Adapter.UpdateCommand.Parameters[0].Value = ((object)(lngFKVariant));
            if ((dtmDateLastArchived.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[1].Value = ((object)(dtmDateLastArchived.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngMigrationMode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((object)(lngMigrationMode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            if ((strVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((string)(strVersion));
            }
            if ((lngReportTimeDelay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((object)(lngReportTimeDelay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((dtmDemoEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((object)(dtmDemoEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[6].Value = ((object)(blnDeveloper));
            this.Adapter.UpdateCommand.Parameters[7].Value = ((object)(blnSuppressOrderMessage));
            this.Adapter.UpdateCommand.Parameters[8].Value = ((object)(blnSuppressEOYMessage));
            this.Adapter.UpdateCommand.Parameters[9].Value = ((object)(blnTelveRa));
            this.Adapter.UpdateCommand.Parameters[10].Value = ((object)(blnClientCodeSet));
            if ((lngSelectNumberofCompanies.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((object)(lngSelectNumberofCompanies.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((lngCompanyIndex.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[12].Value = ((object)(lngCompanyIndex.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[13].Value = ((object)(blnUseSystemDate));
            this.Adapter.UpdateCommand.Parameters[14].Value = ((object)(blnReportInitialise));
            this.Adapter.UpdateCommand.Parameters[15].Value = ((object)(blnSearchAllCompaniesForEmployee));
            this.Adapter.UpdateCommand.Parameters[16].Value = ((object)(blnEmploymentAgencyBilling));
            this.Adapter.UpdateCommand.Parameters[17].Value = ((object)(blnUmbrellaCompany));
            this.Adapter.UpdateCommand.Parameters[18].Value = ((object)(dblP6HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[19].Value = ((object)(dblP9HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[20].Value = ((object)(dblSl1HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[21].Value = ((object)(dblSl2HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[22].Value = ((object)(dblRemHighWaterMark));
            this.Adapter.UpdateCommand.Parameters[23].Value = ((object)(dblNotHighWaterMark));
            if ((dtmVersionReminder.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((object)(dtmVersionReminder.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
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
            this.Adapter.UpdateCommand.Parameters[27].Value = ((object)(blnWinDefPrinter));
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
                this.Adapter.UpdateCommand.Parameters[30].Value = ((object)(lngGALRALIASystemDatabaseID.Value));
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
            this.Adapter.UpdateCommand.Parameters[36].Value = ((object)(blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[37].Value = ((object)(blnSQLBackupUsed));
            this.Adapter.UpdateCommand.Parameters[38].Value = ((object)(blnShowCompanyRef));
            this.Adapter.UpdateCommand.Parameters[39].Value = ((object)(blnNoParallelRun));
            this.Adapter.UpdateCommand.Parameters[40].Value = ((object)(blnCompRefInCompCbo));
            this.Adapter.UpdateCommand.Parameters[41].Value = ((object)(blnLeaveClosed));
            if ((strCMECExportPath == null)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((string)(strCMECExportPath));
            }
            this.Adapter.UpdateCommand.Parameters[43].Value = ((object)(blnDisableLoginCount));
            this.Adapter.UpdateCommand.Parameters[44].Value = ((object)(blnFBINoDelay));
            if ((strPayslipEmailSubject == null)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((string)(strPayslipEmailSubject));
            }
            if ((blnPasswordEmployeePayslips.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[46].Value = ((object)(blnPasswordEmployeePayslips.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[47].Value = ((object)(blnRTIEnabled));
            this.Adapter.UpdateCommand.Parameters[48].Value = ((object)(blnRTICompression));
            if ((strEP60FolderPath == null)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((string)(strEP60FolderPath));
            }
            this.Adapter.UpdateCommand.Parameters[50].Value = ((object)(blnAutoAllocateFunding));
            this.Adapter.UpdateCommand.Parameters[51].Value = ((object)(blnAutoAdjustForStatutoryFunding));
            if ((dtmRTIQuerySubmissionsDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((object)(dtmRTIQuerySubmissionsDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[53].Value = ((object)(blnDoNotAdjustEffectiveDates));
            if ((strSageJournalPath == null)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((string)(strSageJournalPath));
            }
            this.Adapter.UpdateCommand.Parameters[55].Value = ((object)(blnPayrollLiteDemo));
            this.Adapter.UpdateCommand.Parameters[56].Value = ((object)(blnHourlyNetCalculations));
            if ((strServer == null)) {
                throw new global::System.ArgumentNullException("strServer");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[57].Value = ((string)(strServer));
            }
            this.Adapter.UpdateCommand.Parameters[58].Value = ((object)(lngPortNumber));
            this.Adapter.UpdateCommand.Parameters[59].Value = ((object)(blnSubmissionInProgress));
            this.Adapter.UpdateCommand.Parameters[60].Value = ((object)(lngFKUserOfSubmitter));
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
            this.Adapter.UpdateCommand.Parameters[67].Value = ((object)(lngCustomerTypeEnum));
            this.Adapter.UpdateCommand.Parameters[68].Value = ((object)(blnPasswordP32Reports));
            if ((strMigrationPath == null)) {
                throw new global::System.ArgumentNullException("strMigrationPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((string)(strMigrationPath));
            }
            this.Adapter.UpdateCommand.Parameters[70].Value = ((object)(blnTaxBillInProgress));
            this.Adapter.UpdateCommand.Parameters[71].Value = ((object)(lngEnumFeatureSet));
            this.Adapter.UpdateCommand.Parameters[72].Value = ((object)(blnIncludeEOYDeclarations));
            this.Adapter.UpdateCommand.Parameters[73].Value = ((object)(blnUseBureauEmailMessage));
            this.Adapter.UpdateCommand.Parameters[74].Value = ((object)(lngSSRSStartWM));
            this.Adapter.UpdateCommand.Parameters[75].Value = ((object)(lngSSRSEndWM));
            this.Adapter.UpdateCommand.Parameters[76].Value = ((object)(lngenmUIStyle));
            if ((strEPayslipPDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEPayslipPDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((string)(strEPayslipPDFFilenameFormat));
            }
            if ((strEP45PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEP45PDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[78].Value = ((string)(strEP45PDFFilenameFormat));
            }
            if ((strEP32PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEP32PDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[79].Value = ((string)(strEP32PDFFilenameFormat));
            }
            if ((strEP60PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strEP60PDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[80].Value = ((string)(strEP60PDFFilenameFormat));
            }
            if ((strOtherReportsPDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("strOtherReportsPDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((string)(strOtherReportsPDFFilenameFormat));
            }
            this.Adapter.UpdateCommand.Parameters[82].Value = ((object)(lngenmInvoiceMigrationStatus));
            this.Adapter.UpdateCommand.Parameters[83].Value = ((object)(dtmInvoiceMigrationDate));
            this.Adapter.UpdateCommand.Parameters[84].Value = ((object)(lngenmPortalActivationStatus));
            this.Adapter.UpdateCommand.Parameters[85].Value = ((object)(Original_lngPKConfiguration));
            this.Adapter.UpdateCommand.Parameters[86].Value = ((object)(Original_lngFKVariant));
            if ((Original_dtmDateLastArchived.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[88].Value = ((object)(Original_dtmDateLastArchived.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[88].Value = global::System.DBNull.Value;
            }
            if ((Original_lngMigrationMode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[90].Value = ((object)(Original_lngMigrationMode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            if ((Original_strVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[92].Value = ((object)(Original_strVersion));
            }
            if ((Original_lngReportTimeDelay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[94].Value = ((object)(Original_lngReportTimeDelay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmDemoEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[96].Value = ((object)(Original_dtmDemoEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(Original_blnDeveloper));
            this.Adapter.UpdateCommand.Parameters[98].Value = ((object)(Original_blnSuppressOrderMessage));
            this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(Original_blnSuppressEOYMessage));
            this.Adapter.UpdateCommand.Parameters[100].Value = ((object)(Original_blnTelveRa));
            this.Adapter.UpdateCommand.Parameters[101].Value = ((object)(Original_blnClientCodeSet));
            if ((Original_lngSelectNumberofCompanies.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[102].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[103].Value = ((object)(Original_lngSelectNumberofCompanies.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[102].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[103].Value = global::System.DBNull.Value;
            }
            if ((Original_lngCompanyIndex.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[104].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[105].Value = ((object)(Original_lngCompanyIndex.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[104].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[105].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[106].Value = ((object)(Original_blnUseSystemDate));
            this.Adapter.UpdateCommand.Parameters[107].Value = ((object)(Original_blnReportInitialise));
            this.Adapter.UpdateCommand.Parameters[108].Value = ((object)(Original_blnSearchAllCompaniesForEmployee));
            this.Adapter.UpdateCommand.Parameters[109].Value = ((object)(Original_blnEmploymentAgencyBilling));
            this.Adapter.UpdateCommand.Parameters[110].Value = ((object)(Original_blnUmbrellaCompany));
            this.Adapter.UpdateCommand.Parameters[111].Value = ((object)(Original_dblP6HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(Original_dblP9HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(Original_dblSl1HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(Original_dblSl2HighWaterMark));
            this.Adapter.UpdateCommand.Parameters[115].Value = ((object)(Original_dblRemHighWaterMark));
            this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(Original_dblNotHighWaterMark));
            if ((Original_dtmVersionReminder.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[118].Value = ((object)(Original_dtmVersionReminder.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            if ((Original_strLatestDownloadedVersion == null)) {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[120].Value = ((object)(Original_strLatestDownloadedVersion));
            }
            if ((Original_strPdfPayslipFilePath == null)) {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[122].Value = ((object)(Original_strPdfPayslipFilePath));
            }
            this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(Original_blnWinDefPrinter));
            if ((Original_strGALRALIAServerName == null)) {
                this.Adapter.UpdateCommand.Parameters[124].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[125].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[124].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(Original_strGALRALIAServerName));
            }
            if ((Original_strGALRALIAInstanceName == null)) {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(Original_strGALRALIAInstanceName));
            }
            if ((Original_lngGALRALIASystemDatabaseID.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[128].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(Original_lngGALRALIASystemDatabaseID.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[128].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[129].Value = global::System.DBNull.Value;
            }
            if ((Original_strGALRALIAIniLocation == null)) {
                this.Adapter.UpdateCommand.Parameters[130].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[131].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[130].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(Original_strGALRALIAIniLocation));
            }
            if ((Original_strUserName == null)) {
                this.Adapter.UpdateCommand.Parameters[132].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[133].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[132].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(Original_strUserName));
            }
            if ((Original_strPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[134].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[134].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[135].Value = ((object)(Original_strPassword));
            }
            if ((Original_strDomain == null)) {
                this.Adapter.UpdateCommand.Parameters[136].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[136].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[137].Value = ((object)(Original_strDomain));
            }
            if ((Original_strIPAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[138].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[139].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[138].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[139].Value = ((object)(Original_strIPAddress));
            }
            this.Adapter.UpdateCommand.Parameters[140].Value = ((object)(Original_blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(Original_blnSQLBackupUsed));
            this.Adapter.UpdateCommand.Parameters[142].Value = ((object)(Original_blnShowCompanyRef));
            this.Adapter.UpdateCommand.Parameters[143].Value = ((object)(Original_blnNoParallelRun));
            this.Adapter.UpdateCommand.Parameters[144].Value = ((object)(Original_blnCompRefInCompCbo));
            this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(Original_blnLeaveClosed));
            if ((Original_strCMECExportPath == null)) {
                this.Adapter.UpdateCommand.Parameters[146].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[147].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[146].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(Original_strCMECExportPath));
            }
            this.Adapter.UpdateCommand.Parameters[148].Value = ((object)(Original_blnDisableLoginCount));
            this.Adapter.UpdateCommand.Parameters[149].Value = ((object)(Original_blnFBINoDelay));
            if ((Original_strPayslipEmailSubject == null)) {
                this.Adapter.UpdateCommand.Parameters[150].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[151].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[150].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(Original_strPayslipEmailSubject));
            }
            if ((Original_blnPasswordEmployeePayslips.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[153].Value = ((object)(Original_blnPasswordEmployeePayslips.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[153].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[154].Value = ((object)(Original_blnRTIEnabled));
            this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(Original_blnRTICompression));
            if ((Original_strEP60FolderPath == null)) {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[157].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[157].Value = ((object)(Original_strEP60FolderPath));
            }
            this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(Original_blnAutoAllocateFunding));
            this.Adapter.UpdateCommand.Parameters[159].Value = ((object)(Original_blnAutoAdjustForStatutoryFunding));
            if ((Original_dtmRTIQuerySubmissionsDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[161].Value = ((object)(Original_dtmRTIQuerySubmissionsDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[161].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[162].Value = ((object)(Original_blnDoNotAdjustEffectiveDates));
            if ((Original_strSageJournalPath == null)) {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[164].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[164].Value = ((object)(Original_strSageJournalPath));
            }
            this.Adapter.UpdateCommand.Parameters[165].Value = ((object)(Original_blnPayrollLiteDemo));
            this.Adapter.UpdateCommand.Parameters[166].Value = ((object)(Original_blnHourlyNetCalculations));
            if ((Original_strServer == null)) {
                throw new global::System.ArgumentNullException("Original_strServer");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((object)(Original_strServer));
            }
            this.Adapter.UpdateCommand.Parameters[168].Value = ((object)(Original_lngPortNumber));
            this.Adapter.UpdateCommand.Parameters[169].Value = ((object)(Original_blnSubmissionInProgress));
            this.Adapter.UpdateCommand.Parameters[170].Value = ((object)(Original_lngFKUserOfSubmitter));
            if ((Original_strEPayslipFolderPath == null)) {
                throw new global::System.ArgumentNullException("Original_strEPayslipFolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[171].Value = ((object)(Original_strEPayslipFolderPath));
            }
            if ((Original_strEP45FolderPath == null)) {
                throw new global::System.ArgumentNullException("Original_strEP45FolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[172].Value = ((object)(Original_strEP45FolderPath));
            }
            if ((Original_strP32FolderPath == null)) {
                throw new global::System.ArgumentNullException("Original_strP32FolderPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[173].Value = ((object)(Original_strP32FolderPath));
            }
            if ((Original_strEP60EmailSubject == null)) {
                throw new global::System.ArgumentNullException("Original_strEP60EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[174].Value = ((object)(Original_strEP60EmailSubject));
            }
            if ((Original_strEP45EmailSubject == null)) {
                throw new global::System.ArgumentNullException("Original_strEP45EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[175].Value = ((object)(Original_strEP45EmailSubject));
            }
            if ((Original_strP32EmailSubject == null)) {
                throw new global::System.ArgumentNullException("Original_strP32EmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[176].Value = ((object)(Original_strP32EmailSubject));
            }
            this.Adapter.UpdateCommand.Parameters[177].Value = ((object)(Original_lngCustomerTypeEnum));
            this.Adapter.UpdateCommand.Parameters[178].Value = ((object)(Original_blnPasswordP32Reports));
            if ((Original_strMigrationPath == null)) {
                throw new global::System.ArgumentNullException("Original_strMigrationPath");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[179].Value = ((object)(Original_strMigrationPath));
            }
            this.Adapter.UpdateCommand.Parameters[180].Value = ((object)(Original_blnTaxBillInProgress));
            this.Adapter.UpdateCommand.Parameters[181].Value = ((object)(Original_lngEnumFeatureSet));
            this.Adapter.UpdateCommand.Parameters[182].Value = ((object)(Original_blnIncludeEOYDeclarations));
            this.Adapter.UpdateCommand.Parameters[183].Value = ((object)(Original_blnUseBureauEmailMessage));
            this.Adapter.UpdateCommand.Parameters[184].Value = ((object)(Original_lngSSRSStartWM));
            this.Adapter.UpdateCommand.Parameters[185].Value = ((object)(Original_lngSSRSEndWM));
            this.Adapter.UpdateCommand.Parameters[186].Value = ((object)(Original_lngenmUIStyle));
            if ((Original_strEPayslipPDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("Original_strEPayslipPDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[187].Value = ((object)(Original_strEPayslipPDFFilenameFormat));
            }
            if ((Original_strEP45PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("Original_strEP45PDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[188].Value = ((object)(Original_strEP45PDFFilenameFormat));
            }
            if ((Original_strEP32PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("Original_strEP32PDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[189].Value = ((object)(Original_strEP32PDFFilenameFormat));
            }
            if ((Original_strEP60PDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("Original_strEP60PDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[190].Value = ((object)(Original_strEP60PDFFilenameFormat));
            }
            if ((Original_strOtherReportsPDFFilenameFormat == null)) {
                throw new global::System.ArgumentNullException("Original_strOtherReportsPDFFilenameFormat");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[191].Value = ((object)(Original_strOtherReportsPDFFilenameFormat));
            }
            this.Adapter.UpdateCommand.Parameters[192].Value = ((object)(Original_lngenmInvoiceMigrationStatus));
            this.Adapter.UpdateCommand.Parameters[193].Value = ((object)(Original_dtmInvoiceMigrationDate));
            this.Adapter.UpdateCommand.Parameters[194].Value = ((object)(Original_lngenmPortalActivationStatus));
            this.Adapter.UpdateCommand.Parameters[195].Value = ((object)(lngPKConfiguration));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
			try {
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
			finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
