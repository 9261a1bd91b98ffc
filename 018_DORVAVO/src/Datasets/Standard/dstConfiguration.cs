// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstConfiguration : global::System.Data.DataSet {
        private tblConfigurationDataTable tabletblConfiguration;

        public dstConfiguration() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblConfigurationDataTable tblConfiguration { get { return this.tabletblConfiguration; } }

        public override global::System.Data.DataSet Clone() {
            dstConfiguration cln = ((dstConfiguration)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblConfiguration = ((tblConfigurationDataTable)(base.Tables["tblConfiguration"]));
            if ((this.tabletblConfiguration != null)) {
                this.tabletblConfiguration.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstConfiguration";
            this.tabletblConfiguration = new tblConfigurationDataTable();
            base.Tables.Add(this.tabletblConfiguration);
        }

        public partial class tblConfigurationDataTable : global::System.Data.TypedTableBase<tblConfigurationRow> {
            private global::System.Data.DataColumn columnlngPKConfiguration;
            private global::System.Data.DataColumn columnlngFKVariant;
            private global::System.Data.DataColumn columndtmDateLastArchived;
            private global::System.Data.DataColumn columnlngMigrationMode;
            private global::System.Data.DataColumn columnstrVersion;
            private global::System.Data.DataColumn columnlngReportTimeDelay;
            private global::System.Data.DataColumn columndtmDemoEndDate;
            private global::System.Data.DataColumn columnblnDeveloper;
            private global::System.Data.DataColumn columnblnSuppressOrderMessage;
            private global::System.Data.DataColumn columnblnSuppressEOYMessage;
            private global::System.Data.DataColumn columnblnTelveRa;
            private global::System.Data.DataColumn columnblnClientCodeSet;
            private global::System.Data.DataColumn columnlngSelectNumberofCompanies;
            private global::System.Data.DataColumn columnlngCompanyIndex;
            private global::System.Data.DataColumn columnblnUseSystemDate;
            private global::System.Data.DataColumn columnblnReportInitialise;
            private global::System.Data.DataColumn columnblnSearchAllCompaniesForEmployee;
            private global::System.Data.DataColumn columnblnEmploymentAgencyBilling;
            private global::System.Data.DataColumn columnblnUmbrellaCompany;
            private global::System.Data.DataColumn columndblP6HighWaterMark;
            private global::System.Data.DataColumn columndblP9HighWaterMark;
            private global::System.Data.DataColumn columndblSl1HighWaterMark;
            private global::System.Data.DataColumn columndblSl2HighWaterMark;
            private global::System.Data.DataColumn columndblRemHighWaterMark;
            private global::System.Data.DataColumn columndblNotHighWaterMark;
            private global::System.Data.DataColumn columndtmVersionReminder;
            private global::System.Data.DataColumn columnstrLatestDownloadedVersion;
            private global::System.Data.DataColumn columnstrPdfPayslipFilePath;
            private global::System.Data.DataColumn columnblnWinDefPrinter;
            private global::System.Data.DataColumn columnstrGALRALIAServerName;
            private global::System.Data.DataColumn columnstrGALRALIAInstanceName;
            private global::System.Data.DataColumn columnlngGALRALIASystemDatabaseID;
            private global::System.Data.DataColumn columnstrGALRALIAIniLocation;
            private global::System.Data.DataColumn columnstrUserName;
            private global::System.Data.DataColumn columnstrPassword;
            private global::System.Data.DataColumn columnstrDomain;
            private global::System.Data.DataColumn columnstrIPAddress;
            private global::System.Data.DataColumn columnblnThreePartP45Stat;
            private global::System.Data.DataColumn columnblnSQLBackupUsed;
            private global::System.Data.DataColumn columnblnShowCompanyRef;
            private global::System.Data.DataColumn columnblnNoParallelRun;
            private global::System.Data.DataColumn columnblnCompRefInCompCbo;
            private global::System.Data.DataColumn columnblnLeaveClosed;
            private global::System.Data.DataColumn columnstrCMECExportPath;
            private global::System.Data.DataColumn columnblnDisableLoginCount;
            private global::System.Data.DataColumn columnblnFBINoDelay;
            private global::System.Data.DataColumn columnstrPayslipEmailSubject;
            private global::System.Data.DataColumn columnblnPasswordEmployeePayslips;
            private global::System.Data.DataColumn columnblnRTIEnabled;
            private global::System.Data.DataColumn columnblnRTICompression;
            private global::System.Data.DataColumn columnstrEP60FolderPath;
            private global::System.Data.DataColumn columnblnAutoAllocateFunding;
            private global::System.Data.DataColumn columnblnAutoAdjustForStatutoryFunding;
            private global::System.Data.DataColumn columndtmRTIQuerySubmissionsDate;
            private global::System.Data.DataColumn columnblnDoNotAdjustEffectiveDates;
            private global::System.Data.DataColumn columnstrSageJournalPath;
            private global::System.Data.DataColumn columnblnPayrollLiteDemo;
            private global::System.Data.DataColumn columnblnHourlyNetCalculations;
            private global::System.Data.DataColumn columnstrServer;
            private global::System.Data.DataColumn columnlngPortNumber;
            private global::System.Data.DataColumn columnblnSubmissionInProgress;
            private global::System.Data.DataColumn columnlngFKUserOfSubmitter;
            private global::System.Data.DataColumn columnstrEPayslipFolderPath;
            private global::System.Data.DataColumn columnstrEP45FolderPath;
            private global::System.Data.DataColumn columnstrP32FolderPath;
            private global::System.Data.DataColumn columnstrEP60EmailSubject;
            private global::System.Data.DataColumn columnstrEP45EmailSubject;
            private global::System.Data.DataColumn columnstrP32EmailSubject;
            private global::System.Data.DataColumn columnlngCustomerTypeEnum;
            private global::System.Data.DataColumn columnblnPasswordP32Reports;
            private global::System.Data.DataColumn columnstrMigrationPath;
            private global::System.Data.DataColumn columnblnTaxBillInProgress;
            private global::System.Data.DataColumn columnlngEnumFeatureSet;
            private global::System.Data.DataColumn columnblnIncludeEOYDeclarations;
            private global::System.Data.DataColumn columnblnUseBureauEmailMessage;
            private global::System.Data.DataColumn columnlngSSRSStartWM;
            private global::System.Data.DataColumn columnlngSSRSEndWM;
            private global::System.Data.DataColumn columnlngenmUIStyle;
            private global::System.Data.DataColumn columnstrEPayslipPDFFilenameFormat;
            private global::System.Data.DataColumn columnstrEP45PDFFilenameFormat;
            private global::System.Data.DataColumn columnstrEP32PDFFilenameFormat;
            private global::System.Data.DataColumn columnstrEP60PDFFilenameFormat;
            private global::System.Data.DataColumn columnstrOtherReportsPDFFilenameFormat;
            private global::System.Data.DataColumn columnlngenmInvoiceMigrationStatus;
            private global::System.Data.DataColumn columndtmInvoiceMigrationDate;
            private global::System.Data.DataColumn columnlngenmPortalActivationStatus;
            private global::System.Data.DataColumn columnblnRenretroCouncil;

            public tblConfigurationDataTable() {
                this.TableName = "tblConfiguration";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKConfigurationColumn { get { return this.columnlngPKConfiguration; } }
            public global::System.Data.DataColumn lngFKVariantColumn { get { return this.columnlngFKVariant; } }
            public global::System.Data.DataColumn dtmDateLastArchivedColumn { get { return this.columndtmDateLastArchived; } }
            public global::System.Data.DataColumn lngMigrationModeColumn { get { return this.columnlngMigrationMode; } }
            public global::System.Data.DataColumn strVersionColumn { get { return this.columnstrVersion; } }
            public global::System.Data.DataColumn lngReportTimeDelayColumn { get { return this.columnlngReportTimeDelay; } }
            public global::System.Data.DataColumn dtmDemoEndDateColumn { get { return this.columndtmDemoEndDate; } }
            public global::System.Data.DataColumn blnDeveloperColumn { get { return this.columnblnDeveloper; } }
            public global::System.Data.DataColumn blnSuppressOrderMessageColumn { get { return this.columnblnSuppressOrderMessage; } }
            public global::System.Data.DataColumn blnSuppressEOYMessageColumn { get { return this.columnblnSuppressEOYMessage; } }
            public global::System.Data.DataColumn blnTelveRaColumn { get { return this.columnblnTelveRa; } }
            public global::System.Data.DataColumn blnClientCodeSetColumn { get { return this.columnblnClientCodeSet; } }
            public global::System.Data.DataColumn lngSelectNumberofCompaniesColumn { get { return this.columnlngSelectNumberofCompanies; } }
            public global::System.Data.DataColumn lngCompanyIndexColumn { get { return this.columnlngCompanyIndex; } }
            public global::System.Data.DataColumn blnUseSystemDateColumn { get { return this.columnblnUseSystemDate; } }
            public global::System.Data.DataColumn blnReportInitialiseColumn { get { return this.columnblnReportInitialise; } }
            public global::System.Data.DataColumn blnSearchAllCompaniesForEmployeeColumn { get { return this.columnblnSearchAllCompaniesForEmployee; } }
            public global::System.Data.DataColumn blnEmploymentAgencyBillingColumn { get { return this.columnblnEmploymentAgencyBilling; } }
            public global::System.Data.DataColumn blnUmbrellaCompanyColumn { get { return this.columnblnUmbrellaCompany; } }
            public global::System.Data.DataColumn dblP6HighWaterMarkColumn { get { return this.columndblP6HighWaterMark; } }
            public global::System.Data.DataColumn dblP9HighWaterMarkColumn { get { return this.columndblP9HighWaterMark; } }
            public global::System.Data.DataColumn dblSl1HighWaterMarkColumn { get { return this.columndblSl1HighWaterMark; } }
            public global::System.Data.DataColumn dblSl2HighWaterMarkColumn { get { return this.columndblSl2HighWaterMark; } }
            public global::System.Data.DataColumn dblRemHighWaterMarkColumn { get { return this.columndblRemHighWaterMark; } }
            public global::System.Data.DataColumn dblNotHighWaterMarkColumn { get { return this.columndblNotHighWaterMark; } }
            public global::System.Data.DataColumn dtmVersionReminderColumn { get { return this.columndtmVersionReminder; } }
            public global::System.Data.DataColumn strLatestDownloadedVersionColumn { get { return this.columnstrLatestDownloadedVersion; } }
            public global::System.Data.DataColumn strPdfPayslipFilePathColumn { get { return this.columnstrPdfPayslipFilePath; } }
            public global::System.Data.DataColumn blnWinDefPrinterColumn { get { return this.columnblnWinDefPrinter; } }
            public global::System.Data.DataColumn strGALRALIAServerNameColumn { get { return this.columnstrGALRALIAServerName; } }
            public global::System.Data.DataColumn strGALRALIAInstanceNameColumn { get { return this.columnstrGALRALIAInstanceName; } }
            public global::System.Data.DataColumn lngGALRALIASystemDatabaseIDColumn { get { return this.columnlngGALRALIASystemDatabaseID; } }
            public global::System.Data.DataColumn strGALRALIAIniLocationColumn { get { return this.columnstrGALRALIAIniLocation; } }
            public global::System.Data.DataColumn strUserNameColumn { get { return this.columnstrUserName; } }
            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }
            public global::System.Data.DataColumn strDomainColumn { get { return this.columnstrDomain; } }
            public global::System.Data.DataColumn strIPAddressColumn { get { return this.columnstrIPAddress; } }
            public global::System.Data.DataColumn blnThreePartP45StatColumn { get { return this.columnblnThreePartP45Stat; } }
            public global::System.Data.DataColumn blnSQLBackupUsedColumn { get { return this.columnblnSQLBackupUsed; } }
            public global::System.Data.DataColumn blnShowCompanyRefColumn { get { return this.columnblnShowCompanyRef; } }
            public global::System.Data.DataColumn blnNoParallelRunColumn { get { return this.columnblnNoParallelRun; } }
            public global::System.Data.DataColumn blnCompRefInCompCboColumn { get { return this.columnblnCompRefInCompCbo; } }
            public global::System.Data.DataColumn blnLeaveClosedColumn { get { return this.columnblnLeaveClosed; } }
            public global::System.Data.DataColumn strCMECExportPathColumn { get { return this.columnstrCMECExportPath; } }
            public global::System.Data.DataColumn blnDisableLoginCountColumn { get { return this.columnblnDisableLoginCount; } }
            public global::System.Data.DataColumn blnFBINoDelayColumn { get { return this.columnblnFBINoDelay; } }
            public global::System.Data.DataColumn strPayslipEmailSubjectColumn { get { return this.columnstrPayslipEmailSubject; } }
            public global::System.Data.DataColumn blnPasswordEmployeePayslipsColumn { get { return this.columnblnPasswordEmployeePayslips; } }
            public global::System.Data.DataColumn blnRTIEnabledColumn { get { return this.columnblnRTIEnabled; } }
            public global::System.Data.DataColumn blnRTICompressionColumn { get { return this.columnblnRTICompression; } }
            public global::System.Data.DataColumn strEP60FolderPathColumn { get { return this.columnstrEP60FolderPath; } }
            public global::System.Data.DataColumn blnAutoAllocateFundingColumn { get { return this.columnblnAutoAllocateFunding; } }
            public global::System.Data.DataColumn blnAutoAdjustForStatutoryFundingColumn { get { return this.columnblnAutoAdjustForStatutoryFunding; } }
            public global::System.Data.DataColumn dtmRTIQuerySubmissionsDateColumn { get { return this.columndtmRTIQuerySubmissionsDate; } }
            public global::System.Data.DataColumn blnDoNotAdjustEffectiveDatesColumn { get { return this.columnblnDoNotAdjustEffectiveDates; } }
            public global::System.Data.DataColumn strSageJournalPathColumn { get { return this.columnstrSageJournalPath; } }
            public global::System.Data.DataColumn blnPayrollLiteDemoColumn { get { return this.columnblnPayrollLiteDemo; } }
            public global::System.Data.DataColumn blnHourlyNetCalculationsColumn { get { return this.columnblnHourlyNetCalculations; } }
            public global::System.Data.DataColumn strServerColumn { get { return this.columnstrServer; } }
            public global::System.Data.DataColumn lngPortNumberColumn { get { return this.columnlngPortNumber; } }
            public global::System.Data.DataColumn blnSubmissionInProgressColumn { get { return this.columnblnSubmissionInProgress; } }
            public global::System.Data.DataColumn lngFKUserOfSubmitterColumn { get { return this.columnlngFKUserOfSubmitter; } }
            public global::System.Data.DataColumn strEPayslipFolderPathColumn { get { return this.columnstrEPayslipFolderPath; } }
            public global::System.Data.DataColumn strEP45FolderPathColumn { get { return this.columnstrEP45FolderPath; } }
            public global::System.Data.DataColumn strP32FolderPathColumn { get { return this.columnstrP32FolderPath; } }
            public global::System.Data.DataColumn strEP60EmailSubjectColumn { get { return this.columnstrEP60EmailSubject; } }
            public global::System.Data.DataColumn strEP45EmailSubjectColumn { get { return this.columnstrEP45EmailSubject; } }
            public global::System.Data.DataColumn strP32EmailSubjectColumn { get { return this.columnstrP32EmailSubject; } }
            public global::System.Data.DataColumn lngCustomerTypeEnumColumn { get { return this.columnlngCustomerTypeEnum; } }
            public global::System.Data.DataColumn blnPasswordP32ReportsColumn { get { return this.columnblnPasswordP32Reports; } }
            public global::System.Data.DataColumn strMigrationPathColumn { get { return this.columnstrMigrationPath; } }
            public global::System.Data.DataColumn blnTaxBillInProgressColumn { get { return this.columnblnTaxBillInProgress; } }
            public global::System.Data.DataColumn lngEnumFeatureSetColumn { get { return this.columnlngEnumFeatureSet; } }
            public global::System.Data.DataColumn blnIncludeEOYDeclarationsColumn { get { return this.columnblnIncludeEOYDeclarations; } }
            public global::System.Data.DataColumn blnUseBureauEmailMessageColumn { get { return this.columnblnUseBureauEmailMessage; } }
            public global::System.Data.DataColumn lngSSRSStartWMColumn { get { return this.columnlngSSRSStartWM; } }
            public global::System.Data.DataColumn lngSSRSEndWMColumn { get { return this.columnlngSSRSEndWM; } }
            public global::System.Data.DataColumn lngenmUIStyleColumn { get { return this.columnlngenmUIStyle; } }
            public global::System.Data.DataColumn strEPayslipPDFFilenameFormatColumn { get { return this.columnstrEPayslipPDFFilenameFormat; } }
            public global::System.Data.DataColumn strEP45PDFFilenameFormatColumn { get { return this.columnstrEP45PDFFilenameFormat; } }
            public global::System.Data.DataColumn strEP32PDFFilenameFormatColumn { get { return this.columnstrEP32PDFFilenameFormat; } }
            public global::System.Data.DataColumn strEP60PDFFilenameFormatColumn { get { return this.columnstrEP60PDFFilenameFormat; } }
            public global::System.Data.DataColumn strOtherReportsPDFFilenameFormatColumn { get { return this.columnstrOtherReportsPDFFilenameFormat; } }
            public global::System.Data.DataColumn lngenmInvoiceMigrationStatusColumn { get { return this.columnlngenmInvoiceMigrationStatus; } }
            public global::System.Data.DataColumn dtmInvoiceMigrationDateColumn { get { return this.columndtmInvoiceMigrationDate; } }
            public global::System.Data.DataColumn lngenmPortalActivationStatusColumn { get { return this.columnlngenmPortalActivationStatus; } }
            public global::System.Data.DataColumn blnRenretroCouncilColumn { get { return this.columnblnRenretroCouncil; } }

            public int Count { get { return this.Rows.Count; } }

            public tblConfigurationRow this[int index] { get { return ((tblConfigurationRow)(this.Rows[index])); } }

            public void AddtblConfigurationRow(tblConfigurationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblConfigurationDataTable cln = ((tblConfigurationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblConfigurationDataTable(); }

            internal void InitVars() {
                this.columnlngPKConfiguration = base.Columns["lngPKConfiguration"];
                this.columnlngFKVariant = base.Columns["lngFKVariant"];
                this.columndtmDateLastArchived = base.Columns["dtmDateLastArchived"];
                this.columnlngMigrationMode = base.Columns["lngMigrationMode"];
                this.columnstrVersion = base.Columns["strVersion"];
                this.columnlngReportTimeDelay = base.Columns["lngReportTimeDelay"];
                this.columndtmDemoEndDate = base.Columns["dtmDemoEndDate"];
                this.columnblnDeveloper = base.Columns["blnDeveloper"];
                this.columnblnSuppressOrderMessage = base.Columns["blnSuppressOrderMessage"];
                this.columnblnSuppressEOYMessage = base.Columns["blnSuppressEOYMessage"];
                this.columnblnTelveRa = base.Columns["blnTelveRa"];
                this.columnblnClientCodeSet = base.Columns["blnClientCodeSet"];
                this.columnlngSelectNumberofCompanies = base.Columns["lngSelectNumberofCompanies"];
                this.columnlngCompanyIndex = base.Columns["lngCompanyIndex"];
                this.columnblnUseSystemDate = base.Columns["blnUseSystemDate"];
                this.columnblnReportInitialise = base.Columns["blnReportInitialise"];
                this.columnblnSearchAllCompaniesForEmployee = base.Columns["blnSearchAllCompaniesForEmployee"];
                this.columnblnEmploymentAgencyBilling = base.Columns["blnEmploymentAgencyBilling"];
                this.columnblnUmbrellaCompany = base.Columns["blnUmbrellaCompany"];
                this.columndblP6HighWaterMark = base.Columns["dblP6HighWaterMark"];
                this.columndblP9HighWaterMark = base.Columns["dblP9HighWaterMark"];
                this.columndblSl1HighWaterMark = base.Columns["dblSl1HighWaterMark"];
                this.columndblSl2HighWaterMark = base.Columns["dblSl2HighWaterMark"];
                this.columndblRemHighWaterMark = base.Columns["dblRemHighWaterMark"];
                this.columndblNotHighWaterMark = base.Columns["dblNotHighWaterMark"];
                this.columndtmVersionReminder = base.Columns["dtmVersionReminder"];
                this.columnstrLatestDownloadedVersion = base.Columns["strLatestDownloadedVersion"];
                this.columnstrPdfPayslipFilePath = base.Columns["strPdfPayslipFilePath"];
                this.columnblnWinDefPrinter = base.Columns["blnWinDefPrinter"];
                this.columnstrGALRALIAServerName = base.Columns["strGALRALIAServerName"];
                this.columnstrGALRALIAInstanceName = base.Columns["strGALRALIAInstanceName"];
                this.columnlngGALRALIASystemDatabaseID = base.Columns["lngGALRALIASystemDatabaseID"];
                this.columnstrGALRALIAIniLocation = base.Columns["strGALRALIAIniLocation"];
                this.columnstrUserName = base.Columns["strUserName"];
                this.columnstrPassword = base.Columns["strPassword"];
                this.columnstrDomain = base.Columns["strDomain"];
                this.columnstrIPAddress = base.Columns["strIPAddress"];
                this.columnblnThreePartP45Stat = base.Columns["blnThreePartP45Stat"];
                this.columnblnSQLBackupUsed = base.Columns["blnSQLBackupUsed"];
                this.columnblnShowCompanyRef = base.Columns["blnShowCompanyRef"];
                this.columnblnNoParallelRun = base.Columns["blnNoParallelRun"];
                this.columnblnCompRefInCompCbo = base.Columns["blnCompRefInCompCbo"];
                this.columnblnLeaveClosed = base.Columns["blnLeaveClosed"];
                this.columnstrCMECExportPath = base.Columns["strCMECExportPath"];
                this.columnblnDisableLoginCount = base.Columns["blnDisableLoginCount"];
                this.columnblnFBINoDelay = base.Columns["blnFBINoDelay"];
                this.columnstrPayslipEmailSubject = base.Columns["strPayslipEmailSubject"];
                this.columnblnPasswordEmployeePayslips = base.Columns["blnPasswordEmployeePayslips"];
                this.columnblnRTIEnabled = base.Columns["blnRTIEnabled"];
                this.columnblnRTICompression = base.Columns["blnRTICompression"];
                this.columnstrEP60FolderPath = base.Columns["strEP60FolderPath"];
                this.columnblnAutoAllocateFunding = base.Columns["blnAutoAllocateFunding"];
                this.columnblnAutoAdjustForStatutoryFunding = base.Columns["blnAutoAdjustForStatutoryFunding"];
                this.columndtmRTIQuerySubmissionsDate = base.Columns["dtmRTIQuerySubmissionsDate"];
                this.columnblnDoNotAdjustEffectiveDates = base.Columns["blnDoNotAdjustEffectiveDates"];
                this.columnstrSageJournalPath = base.Columns["strSageJournalPath"];
                this.columnblnPayrollLiteDemo = base.Columns["blnPayrollLiteDemo"];
                this.columnblnHourlyNetCalculations = base.Columns["blnHourlyNetCalculations"];
                this.columnstrServer = base.Columns["strServer"];
                this.columnlngPortNumber = base.Columns["lngPortNumber"];
                this.columnblnSubmissionInProgress = base.Columns["blnSubmissionInProgress"];
                this.columnlngFKUserOfSubmitter = base.Columns["lngFKUserOfSubmitter"];
                this.columnstrEPayslipFolderPath = base.Columns["strEPayslipFolderPath"];
                this.columnstrEP45FolderPath = base.Columns["strEP45FolderPath"];
                this.columnstrP32FolderPath = base.Columns["strP32FolderPath"];
                this.columnstrEP60EmailSubject = base.Columns["strEP60EmailSubject"];
                this.columnstrEP45EmailSubject = base.Columns["strEP45EmailSubject"];
                this.columnstrP32EmailSubject = base.Columns["strP32EmailSubject"];
                this.columnlngCustomerTypeEnum = base.Columns["lngCustomerTypeEnum"];
                this.columnblnPasswordP32Reports = base.Columns["blnPasswordP32Reports"];
                this.columnstrMigrationPath = base.Columns["strMigrationPath"];
                this.columnblnTaxBillInProgress = base.Columns["blnTaxBillInProgress"];
                this.columnlngEnumFeatureSet = base.Columns["lngEnumFeatureSet"];
                this.columnblnIncludeEOYDeclarations = base.Columns["blnIncludeEOYDeclarations"];
                this.columnblnUseBureauEmailMessage = base.Columns["blnUseBureauEmailMessage"];
                this.columnlngSSRSStartWM = base.Columns["lngSSRSStartWM"];
                this.columnlngSSRSEndWM = base.Columns["lngSSRSEndWM"];
                this.columnlngenmUIStyle = base.Columns["lngenmUIStyle"];
                this.columnstrEPayslipPDFFilenameFormat = base.Columns["strEPayslipPDFFilenameFormat"];
                this.columnstrEP45PDFFilenameFormat = base.Columns["strEP45PDFFilenameFormat"];
                this.columnstrEP32PDFFilenameFormat = base.Columns["strEP32PDFFilenameFormat"];
                this.columnstrEP60PDFFilenameFormat = base.Columns["strEP60PDFFilenameFormat"];
                this.columnstrOtherReportsPDFFilenameFormat = base.Columns["strOtherReportsPDFFilenameFormat"];
                this.columnlngenmInvoiceMigrationStatus = base.Columns["lngenmInvoiceMigrationStatus"];
                this.columndtmInvoiceMigrationDate = base.Columns["dtmInvoiceMigrationDate"];
                this.columnlngenmPortalActivationStatus = base.Columns["lngenmPortalActivationStatus"];
                this.columnblnRenretroCouncil = base.Columns["blnRenretroCouncil"];
            }

            private void InitClass() {
                this.columnlngPKConfiguration = new global::System.Data.DataColumn("lngPKConfiguration", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKConfiguration);
                this.columnlngFKVariant = new global::System.Data.DataColumn("lngFKVariant", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKVariant);
                this.columndtmDateLastArchived = new global::System.Data.DataColumn("dtmDateLastArchived", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateLastArchived);
                this.columnlngMigrationMode = new global::System.Data.DataColumn("lngMigrationMode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMigrationMode);
                this.columnstrVersion = new global::System.Data.DataColumn("strVersion", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVersion);
                this.columnlngReportTimeDelay = new global::System.Data.DataColumn("lngReportTimeDelay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngReportTimeDelay);
                this.columndtmDemoEndDate = new global::System.Data.DataColumn("dtmDemoEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDemoEndDate);
                this.columnblnDeveloper = new global::System.Data.DataColumn("blnDeveloper", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeveloper);
                this.columnblnSuppressOrderMessage = new global::System.Data.DataColumn("blnSuppressOrderMessage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressOrderMessage);
                this.columnblnSuppressEOYMessage = new global::System.Data.DataColumn("blnSuppressEOYMessage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressEOYMessage);
                this.columnblnTelveRa = new global::System.Data.DataColumn("blnTelveRa", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTelveRa);
                this.columnblnClientCodeSet = new global::System.Data.DataColumn("blnClientCodeSet", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnClientCodeSet);
                this.columnlngSelectNumberofCompanies = new global::System.Data.DataColumn("lngSelectNumberofCompanies", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSelectNumberofCompanies);
                this.columnlngCompanyIndex = new global::System.Data.DataColumn("lngCompanyIndex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCompanyIndex);
                this.columnblnUseSystemDate = new global::System.Data.DataColumn("blnUseSystemDate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUseSystemDate);
                this.columnblnReportInitialise = new global::System.Data.DataColumn("blnReportInitialise", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnReportInitialise);
                this.columnblnSearchAllCompaniesForEmployee = new global::System.Data.DataColumn("blnSearchAllCompaniesForEmployee", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSearchAllCompaniesForEmployee);
                this.columnblnEmploymentAgencyBilling = new global::System.Data.DataColumn("blnEmploymentAgencyBilling", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmploymentAgencyBilling);
                this.columnblnUmbrellaCompany = new global::System.Data.DataColumn("blnUmbrellaCompany", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUmbrellaCompany);
                this.columndblP6HighWaterMark = new global::System.Data.DataColumn("dblP6HighWaterMark", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP6HighWaterMark);
                this.columndblP9HighWaterMark = new global::System.Data.DataColumn("dblP9HighWaterMark", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP9HighWaterMark);
                this.columndblSl1HighWaterMark = new global::System.Data.DataColumn("dblSl1HighWaterMark", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSl1HighWaterMark);
                this.columndblSl2HighWaterMark = new global::System.Data.DataColumn("dblSl2HighWaterMark", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSl2HighWaterMark);
                this.columndblRemHighWaterMark = new global::System.Data.DataColumn("dblRemHighWaterMark", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRemHighWaterMark);
                this.columndblNotHighWaterMark = new global::System.Data.DataColumn("dblNotHighWaterMark", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNotHighWaterMark);
                this.columndtmVersionReminder = new global::System.Data.DataColumn("dtmVersionReminder", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmVersionReminder);
                this.columnstrLatestDownloadedVersion = new global::System.Data.DataColumn("strLatestDownloadedVersion", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLatestDownloadedVersion);
                this.columnstrPdfPayslipFilePath = new global::System.Data.DataColumn("strPdfPayslipFilePath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPdfPayslipFilePath);
                this.columnblnWinDefPrinter = new global::System.Data.DataColumn("blnWinDefPrinter", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWinDefPrinter);
                this.columnstrGALRALIAServerName = new global::System.Data.DataColumn("strGALRALIAServerName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGALRALIAServerName);
                this.columnstrGALRALIAInstanceName = new global::System.Data.DataColumn("strGALRALIAInstanceName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGALRALIAInstanceName);
                this.columnlngGALRALIASystemDatabaseID = new global::System.Data.DataColumn("lngGALRALIASystemDatabaseID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGALRALIASystemDatabaseID);
                this.columnstrGALRALIAIniLocation = new global::System.Data.DataColumn("strGALRALIAIniLocation", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGALRALIAIniLocation);
                this.columnstrUserName = new global::System.Data.DataColumn("strUserName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserName);
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
                this.columnstrDomain = new global::System.Data.DataColumn("strDomain", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDomain);
                this.columnstrIPAddress = new global::System.Data.DataColumn("strIPAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIPAddress);
                this.columnblnThreePartP45Stat = new global::System.Data.DataColumn("blnThreePartP45Stat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnThreePartP45Stat);
                this.columnblnSQLBackupUsed = new global::System.Data.DataColumn("blnSQLBackupUsed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSQLBackupUsed);
                this.columnblnShowCompanyRef = new global::System.Data.DataColumn("blnShowCompanyRef", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowCompanyRef);
                this.columnblnNoParallelRun = new global::System.Data.DataColumn("blnNoParallelRun", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNoParallelRun);
                this.columnblnCompRefInCompCbo = new global::System.Data.DataColumn("blnCompRefInCompCbo", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCompRefInCompCbo);
                this.columnblnLeaveClosed = new global::System.Data.DataColumn("blnLeaveClosed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLeaveClosed);
                this.columnstrCMECExportPath = new global::System.Data.DataColumn("strCMECExportPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCMECExportPath);
                this.columnblnDisableLoginCount = new global::System.Data.DataColumn("blnDisableLoginCount", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisableLoginCount);
                this.columnblnFBINoDelay = new global::System.Data.DataColumn("blnFBINoDelay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFBINoDelay);
                this.columnstrPayslipEmailSubject = new global::System.Data.DataColumn("strPayslipEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayslipEmailSubject);
                this.columnblnPasswordEmployeePayslips = new global::System.Data.DataColumn("blnPasswordEmployeePayslips", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPasswordEmployeePayslips);
                this.columnblnRTIEnabled = new global::System.Data.DataColumn("blnRTIEnabled", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRTIEnabled);
                this.columnblnRTICompression = new global::System.Data.DataColumn("blnRTICompression", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRTICompression);
                this.columnstrEP60FolderPath = new global::System.Data.DataColumn("strEP60FolderPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP60FolderPath);
                this.columnblnAutoAllocateFunding = new global::System.Data.DataColumn("blnAutoAllocateFunding", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAutoAllocateFunding);
                this.columnblnAutoAdjustForStatutoryFunding = new global::System.Data.DataColumn("blnAutoAdjustForStatutoryFunding", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAutoAdjustForStatutoryFunding);
                this.columndtmRTIQuerySubmissionsDate = new global::System.Data.DataColumn("dtmRTIQuerySubmissionsDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmRTIQuerySubmissionsDate);
                this.columnblnDoNotAdjustEffectiveDates = new global::System.Data.DataColumn("blnDoNotAdjustEffectiveDates", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDoNotAdjustEffectiveDates);
                this.columnstrSageJournalPath = new global::System.Data.DataColumn("strSageJournalPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSageJournalPath);
                this.columnblnPayrollLiteDemo = new global::System.Data.DataColumn("blnPayrollLiteDemo", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayrollLiteDemo);
                this.columnblnHourlyNetCalculations = new global::System.Data.DataColumn("blnHourlyNetCalculations", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHourlyNetCalculations);
                this.columnstrServer = new global::System.Data.DataColumn("strServer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrServer);
                this.columnlngPortNumber = new global::System.Data.DataColumn("lngPortNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPortNumber);
                this.columnblnSubmissionInProgress = new global::System.Data.DataColumn("blnSubmissionInProgress", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSubmissionInProgress);
                this.columnlngFKUserOfSubmitter = new global::System.Data.DataColumn("lngFKUserOfSubmitter", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUserOfSubmitter);
                this.columnstrEPayslipFolderPath = new global::System.Data.DataColumn("strEPayslipFolderPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEPayslipFolderPath);
                this.columnstrEP45FolderPath = new global::System.Data.DataColumn("strEP45FolderPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP45FolderPath);
                this.columnstrP32FolderPath = new global::System.Data.DataColumn("strP32FolderPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP32FolderPath);
                this.columnstrEP60EmailSubject = new global::System.Data.DataColumn("strEP60EmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP60EmailSubject);
                this.columnstrEP45EmailSubject = new global::System.Data.DataColumn("strEP45EmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP45EmailSubject);
                this.columnstrP32EmailSubject = new global::System.Data.DataColumn("strP32EmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP32EmailSubject);
                this.columnlngCustomerTypeEnum = new global::System.Data.DataColumn("lngCustomerTypeEnum", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCustomerTypeEnum);
                this.columnblnPasswordP32Reports = new global::System.Data.DataColumn("blnPasswordP32Reports", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPasswordP32Reports);
                this.columnstrMigrationPath = new global::System.Data.DataColumn("strMigrationPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMigrationPath);
                this.columnblnTaxBillInProgress = new global::System.Data.DataColumn("blnTaxBillInProgress", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTaxBillInProgress);
                this.columnlngEnumFeatureSet = new global::System.Data.DataColumn("lngEnumFeatureSet", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEnumFeatureSet);
                this.columnblnIncludeEOYDeclarations = new global::System.Data.DataColumn("blnIncludeEOYDeclarations", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIncludeEOYDeclarations);
                this.columnblnUseBureauEmailMessage = new global::System.Data.DataColumn("blnUseBureauEmailMessage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUseBureauEmailMessage);
                this.columnlngSSRSStartWM = new global::System.Data.DataColumn("lngSSRSStartWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSSRSStartWM);
                this.columnlngSSRSEndWM = new global::System.Data.DataColumn("lngSSRSEndWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSSRSEndWM);
                this.columnlngenmUIStyle = new global::System.Data.DataColumn("lngenmUIStyle", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmUIStyle);
                this.columnstrEPayslipPDFFilenameFormat = new global::System.Data.DataColumn("strEPayslipPDFFilenameFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEPayslipPDFFilenameFormat);
                this.columnstrEP45PDFFilenameFormat = new global::System.Data.DataColumn("strEP45PDFFilenameFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP45PDFFilenameFormat);
                this.columnstrEP32PDFFilenameFormat = new global::System.Data.DataColumn("strEP32PDFFilenameFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP32PDFFilenameFormat);
                this.columnstrEP60PDFFilenameFormat = new global::System.Data.DataColumn("strEP60PDFFilenameFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEP60PDFFilenameFormat);
                this.columnstrOtherReportsPDFFilenameFormat = new global::System.Data.DataColumn("strOtherReportsPDFFilenameFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOtherReportsPDFFilenameFormat);
                this.columnlngenmInvoiceMigrationStatus = new global::System.Data.DataColumn("lngenmInvoiceMigrationStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmInvoiceMigrationStatus);
                this.columndtmInvoiceMigrationDate = new global::System.Data.DataColumn("dtmInvoiceMigrationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmInvoiceMigrationDate);
                this.columnlngenmPortalActivationStatus = new global::System.Data.DataColumn("lngenmPortalActivationStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalActivationStatus);
                this.columnblnRenretroCouncil = new global::System.Data.DataColumn("blnRenretroCouncil", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRenretroCouncil);
            }

            public tblConfigurationRow NewtblConfigurationRow() { return ((tblConfigurationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblConfigurationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblConfigurationRow); }
        }

        public partial class tblConfigurationRow : global::System.Data.DataRow {
            private tblConfigurationDataTable tabletblConfiguration;

            internal tblConfigurationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblConfiguration = ((tblConfigurationDataTable)(this.Table)); }

            public int lngPKConfiguration {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngPKConfigurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKConfiguration' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngPKConfigurationColumn] = value; }
            }

            public int lngFKVariant {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngFKVariantColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKVariant' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngFKVariantColumn] = value; }
            }

            public global::System.DateTime dtmDateLastArchived {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblConfiguration.dtmDateLastArchivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateLastArchived' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dtmDateLastArchivedColumn] = value; }
            }

            public int lngMigrationMode {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngMigrationModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMigrationMode' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngMigrationModeColumn] = value; }
            }

            public string strVersion {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strVersionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVersion' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strVersionColumn] = value; }
            }

            public int lngReportTimeDelay {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngReportTimeDelayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngReportTimeDelay' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngReportTimeDelayColumn] = value; }
            }

            public global::System.DateTime dtmDemoEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblConfiguration.dtmDemoEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDemoEndDate' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dtmDemoEndDateColumn] = value; }
            }

            public bool blnDeveloper {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnDeveloperColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeveloper' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnDeveloperColumn] = value; }
            }

            public bool blnSuppressOrderMessage {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnSuppressOrderMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressOrderMessage' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnSuppressOrderMessageColumn] = value; }
            }

            public bool blnSuppressEOYMessage {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnSuppressEOYMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressEOYMessage' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnSuppressEOYMessageColumn] = value; }
            }

            public bool blnTelveRa {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnTelveRaColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTelveRa' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnTelveRaColumn] = value; }
            }

            public bool blnClientCodeSet {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnClientCodeSetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnClientCodeSet' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnClientCodeSetColumn] = value; }
            }

            public int lngSelectNumberofCompanies {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngSelectNumberofCompaniesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSelectNumberofCompanies' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngSelectNumberofCompaniesColumn] = value; }
            }

            public int lngCompanyIndex {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngCompanyIndexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCompanyIndex' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngCompanyIndexColumn] = value; }
            }

            public bool blnUseSystemDate {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnUseSystemDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUseSystemDate' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnUseSystemDateColumn] = value; }
            }

            public bool blnReportInitialise {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnReportInitialiseColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReportInitialise' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnReportInitialiseColumn] = value; }
            }

            public bool blnSearchAllCompaniesForEmployee {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnSearchAllCompaniesForEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSearchAllCompaniesForEmployee' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnSearchAllCompaniesForEmployeeColumn] = value; }
            }

            public bool blnEmploymentAgencyBilling {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnEmploymentAgencyBillingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmploymentAgencyBilling' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnEmploymentAgencyBillingColumn] = value; }
            }

            public bool blnUmbrellaCompany {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnUmbrellaCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUmbrellaCompany' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnUmbrellaCompanyColumn] = value; }
            }

            public double dblP6HighWaterMark {
                get {
                    try { return ((double)(this[this.tabletblConfiguration.dblP6HighWaterMarkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP6HighWaterMark' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dblP6HighWaterMarkColumn] = value; }
            }

            public double dblP9HighWaterMark {
                get {
                    try { return ((double)(this[this.tabletblConfiguration.dblP9HighWaterMarkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP9HighWaterMark' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dblP9HighWaterMarkColumn] = value; }
            }

            public double dblSl1HighWaterMark {
                get {
                    try { return ((double)(this[this.tabletblConfiguration.dblSl1HighWaterMarkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSl1HighWaterMark' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dblSl1HighWaterMarkColumn] = value; }
            }

            public double dblSl2HighWaterMark {
                get {
                    try { return ((double)(this[this.tabletblConfiguration.dblSl2HighWaterMarkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSl2HighWaterMark' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dblSl2HighWaterMarkColumn] = value; }
            }

            public double dblRemHighWaterMark {
                get {
                    try { return ((double)(this[this.tabletblConfiguration.dblRemHighWaterMarkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRemHighWaterMark' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dblRemHighWaterMarkColumn] = value; }
            }

            public double dblNotHighWaterMark {
                get {
                    try { return ((double)(this[this.tabletblConfiguration.dblNotHighWaterMarkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNotHighWaterMark' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dblNotHighWaterMarkColumn] = value; }
            }

            public global::System.DateTime dtmVersionReminder {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblConfiguration.dtmVersionReminderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmVersionReminder' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dtmVersionReminderColumn] = value; }
            }

            public string strLatestDownloadedVersion {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strLatestDownloadedVersionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLatestDownloadedVersion' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strLatestDownloadedVersionColumn] = value; }
            }

            public string strPdfPayslipFilePath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strPdfPayslipFilePathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPdfPayslipFilePath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strPdfPayslipFilePathColumn] = value; }
            }

            public bool blnWinDefPrinter {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnWinDefPrinterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWinDefPrinter' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnWinDefPrinterColumn] = value; }
            }

            public string strGALRALIAServerName {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strGALRALIAServerNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGALRALIAServerName' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strGALRALIAServerNameColumn] = value; }
            }

            public string strGALRALIAInstanceName {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strGALRALIAInstanceNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGALRALIAInstanceName' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strGALRALIAInstanceNameColumn] = value; }
            }

            public int lngGALRALIASystemDatabaseID {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngGALRALIASystemDatabaseIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGALRALIASystemDatabaseID' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngGALRALIASystemDatabaseIDColumn] = value; }
            }

            public string strGALRALIAIniLocation {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strGALRALIAIniLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGALRALIAIniLocation' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strGALRALIAIniLocationColumn] = value; }
            }

            public string strUserName {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strUserNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserName' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strUserNameColumn] = value; }
            }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strPasswordColumn] = value; }
            }

            public string strDomain {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strDomainColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDomain' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strDomainColumn] = value; }
            }

            public string strIPAddress {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strIPAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIPAddress' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strIPAddressColumn] = value; }
            }

            public bool blnThreePartP45Stat {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnThreePartP45StatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnThreePartP45Stat' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnThreePartP45StatColumn] = value; }
            }

            public bool blnSQLBackupUsed {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnSQLBackupUsedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSQLBackupUsed' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnSQLBackupUsedColumn] = value; }
            }

            public bool blnShowCompanyRef {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnShowCompanyRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowCompanyRef' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnShowCompanyRefColumn] = value; }
            }

            public bool blnNoParallelRun {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnNoParallelRunColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNoParallelRun' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnNoParallelRunColumn] = value; }
            }

            public bool blnCompRefInCompCbo {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnCompRefInCompCboColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCompRefInCompCbo' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnCompRefInCompCboColumn] = value; }
            }

            public bool blnLeaveClosed {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnLeaveClosedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLeaveClosed' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnLeaveClosedColumn] = value; }
            }

            public string strCMECExportPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strCMECExportPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCMECExportPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strCMECExportPathColumn] = value; }
            }

            public bool blnDisableLoginCount {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnDisableLoginCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisableLoginCount' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnDisableLoginCountColumn] = value; }
            }

            public bool blnFBINoDelay {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnFBINoDelayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFBINoDelay' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnFBINoDelayColumn] = value; }
            }

            public string strPayslipEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strPayslipEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayslipEmailSubject' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strPayslipEmailSubjectColumn] = value; }
            }

            public bool blnPasswordEmployeePayslips {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnPasswordEmployeePayslipsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPasswordEmployeePayslips' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnPasswordEmployeePayslipsColumn] = value; }
            }

            public bool blnRTIEnabled {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnRTIEnabledColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRTIEnabled' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnRTIEnabledColumn] = value; }
            }

            public bool blnRTICompression {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnRTICompressionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRTICompression' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnRTICompressionColumn] = value; }
            }

            public string strEP60FolderPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP60FolderPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP60FolderPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP60FolderPathColumn] = value; }
            }

            public bool blnAutoAllocateFunding {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnAutoAllocateFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAutoAllocateFunding' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnAutoAllocateFundingColumn] = value; }
            }

            public bool blnAutoAdjustForStatutoryFunding {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnAutoAdjustForStatutoryFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAutoAdjustForStatutoryFunding' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnAutoAdjustForStatutoryFundingColumn] = value; }
            }

            public global::System.DateTime dtmRTIQuerySubmissionsDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblConfiguration.dtmRTIQuerySubmissionsDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmRTIQuerySubmissionsDate' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dtmRTIQuerySubmissionsDateColumn] = value; }
            }

            public bool blnDoNotAdjustEffectiveDates {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnDoNotAdjustEffectiveDatesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDoNotAdjustEffectiveDates' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnDoNotAdjustEffectiveDatesColumn] = value; }
            }

            public string strSageJournalPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strSageJournalPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSageJournalPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strSageJournalPathColumn] = value; }
            }

            public bool blnPayrollLiteDemo {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnPayrollLiteDemoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayrollLiteDemo' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnPayrollLiteDemoColumn] = value; }
            }

            public bool blnHourlyNetCalculations {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnHourlyNetCalculationsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHourlyNetCalculations' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnHourlyNetCalculationsColumn] = value; }
            }

            public string strServer {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strServerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strServer' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strServerColumn] = value; }
            }

            public int lngPortNumber {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngPortNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPortNumber' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngPortNumberColumn] = value; }
            }

            public bool blnSubmissionInProgress {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnSubmissionInProgressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSubmissionInProgress' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnSubmissionInProgressColumn] = value; }
            }

            public int lngFKUserOfSubmitter {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngFKUserOfSubmitterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUserOfSubmitter' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngFKUserOfSubmitterColumn] = value; }
            }

            public string strEPayslipFolderPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEPayslipFolderPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEPayslipFolderPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEPayslipFolderPathColumn] = value; }
            }

            public string strEP45FolderPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP45FolderPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP45FolderPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP45FolderPathColumn] = value; }
            }

            public string strP32FolderPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strP32FolderPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP32FolderPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strP32FolderPathColumn] = value; }
            }

            public string strEP60EmailSubject {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP60EmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP60EmailSubject' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP60EmailSubjectColumn] = value; }
            }

            public string strEP45EmailSubject {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP45EmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP45EmailSubject' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP45EmailSubjectColumn] = value; }
            }

            public string strP32EmailSubject {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strP32EmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP32EmailSubject' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strP32EmailSubjectColumn] = value; }
            }

            public int lngCustomerTypeEnum {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngCustomerTypeEnumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCustomerTypeEnum' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngCustomerTypeEnumColumn] = value; }
            }

            public bool blnPasswordP32Reports {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnPasswordP32ReportsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPasswordP32Reports' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnPasswordP32ReportsColumn] = value; }
            }

            public string strMigrationPath {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strMigrationPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMigrationPath' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strMigrationPathColumn] = value; }
            }

            public bool blnTaxBillInProgress {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnTaxBillInProgressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTaxBillInProgress' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnTaxBillInProgressColumn] = value; }
            }

            public int lngEnumFeatureSet {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngEnumFeatureSetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEnumFeatureSet' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngEnumFeatureSetColumn] = value; }
            }

            public bool blnIncludeEOYDeclarations {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnIncludeEOYDeclarationsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIncludeEOYDeclarations' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnIncludeEOYDeclarationsColumn] = value; }
            }

            public bool blnUseBureauEmailMessage {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnUseBureauEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUseBureauEmailMessage' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnUseBureauEmailMessageColumn] = value; }
            }

            public int lngSSRSStartWM {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngSSRSStartWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSRSStartWM' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngSSRSStartWMColumn] = value; }
            }

            public int lngSSRSEndWM {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngSSRSEndWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSRSEndWM' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngSSRSEndWMColumn] = value; }
            }

            public int lngenmUIStyle {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngenmUIStyleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmUIStyle' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngenmUIStyleColumn] = value; }
            }

            public string strEPayslipPDFFilenameFormat {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEPayslipPDFFilenameFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEPayslipPDFFilenameFormat' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEPayslipPDFFilenameFormatColumn] = value; }
            }

            public string strEP45PDFFilenameFormat {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP45PDFFilenameFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP45PDFFilenameFormat' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP45PDFFilenameFormatColumn] = value; }
            }

            public string strEP32PDFFilenameFormat {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP32PDFFilenameFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP32PDFFilenameFormat' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP32PDFFilenameFormatColumn] = value; }
            }

            public string strEP60PDFFilenameFormat {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strEP60PDFFilenameFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEP60PDFFilenameFormat' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strEP60PDFFilenameFormatColumn] = value; }
            }

            public string strOtherReportsPDFFilenameFormat {
                get {
                    try { return ((string)(this[this.tabletblConfiguration.strOtherReportsPDFFilenameFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOtherReportsPDFFilenameFormat' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.strOtherReportsPDFFilenameFormatColumn] = value; }
            }

            public int lngenmInvoiceMigrationStatus {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngenmInvoiceMigrationStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmInvoiceMigrationStatus' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngenmInvoiceMigrationStatusColumn] = value; }
            }

            public global::System.DateTime dtmInvoiceMigrationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblConfiguration.dtmInvoiceMigrationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmInvoiceMigrationDate' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.dtmInvoiceMigrationDateColumn] = value; }
            }

            public int lngenmPortalActivationStatus {
                get {
                    try { return ((int)(this[this.tabletblConfiguration.lngenmPortalActivationStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalActivationStatus' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.lngenmPortalActivationStatusColumn] = value; }
            }

            public bool blnRenretroCouncil {
                get {
                    try { return ((bool)(this[this.tabletblConfiguration.blnRenretroCouncilColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRenretroCouncil' in table 'tblConfiguration' is DBNull.", e); }
                }
                set { this[this.tabletblConfiguration.blnRenretroCouncilColumn] = value; }
            }
        }
    }
}
