// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstUser : global::System.Data.DataSet {
        private tblUserDataTable tabletblUser;

        public dstUser() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblUserDataTable tblUser { get { return this.tabletblUser; } }

        public override global::System.Data.DataSet Clone() {
            dstUser cln = ((dstUser)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblUser = ((tblUserDataTable)(base.Tables["tblUser"]));
            if ((this.tabletblUser != null)) {
                this.tabletblUser.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstUser";
            this.tabletblUser = new tblUserDataTable();
            base.Tables.Add(this.tabletblUser);
        }

        public partial class tblUserDataTable : global::System.Data.TypedTableBase<tblUserRow> {
            private global::System.Data.DataColumn columnstrDisplayName;
            private global::System.Data.DataColumn columnstrUserName;
            private global::System.Data.DataColumn columnstrPassword;
            private global::System.Data.DataColumn columnblnLocked;
            private global::System.Data.DataColumn columnblnLoggedOn;
            private global::System.Data.DataColumn columnblnSupervisor;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnblnRestoreWindowState;
            private global::System.Data.DataColumn columnblnShowSplashScreen;
            private global::System.Data.DataColumn columnblnRestoreCurrentCompany;
            private global::System.Data.DataColumn columnblnRestoreCurrentEmployee;
            private global::System.Data.DataColumn columnblnRestoreGroupingPriority;
            private global::System.Data.DataColumn columnlngMDIWindowState;
            private global::System.Data.DataColumn columnblnQPayMode;
            private global::System.Data.DataColumn columnblnArchive;
            private global::System.Data.DataColumn columnblnQPayModeAllowed;
            private global::System.Data.DataColumn columnblnShowReportSelection;
            private global::System.Data.DataColumn columnblnShowReportMaximized;
            private global::System.Data.DataColumn columnlngReportZoomLevel;
            private global::System.Data.DataColumn columnstrDefaultArchivePath;
            private global::System.Data.DataColumn columnblnCreateCompanies;
            private global::System.Data.DataColumn columnlngFKCurrentSection;
            private global::System.Data.DataColumn columnblnFBIAllowed;
            private global::System.Data.DataColumn columnstrUserDefinedLabel1;
            private global::System.Data.DataColumn columnstrUserDefinedLabel2;
            private global::System.Data.DataColumn columnstrUserDefinedLabel3;
            private global::System.Data.DataColumn columnstrUserDefinedLabel4;
            private global::System.Data.DataColumn columnstrUserDefinedLabel5;
            private global::System.Data.DataColumn columnblnDisableQuerySub;
            private global::System.Data.DataColumn columnlngSelectNumberOfCompanies;
            private global::System.Data.DataColumn columnblnBackupAllowed;
            private global::System.Data.DataColumn columnlngCompanyIndex;
            private global::System.Data.DataColumn columnlngBulletinNumber;
            private global::System.Data.DataColumn columnblnHideBulletinMsg;
            private global::System.Data.DataColumn columnblnHideXMLMsg;
            private global::System.Data.DataColumn columnlngLoginCount;
            private global::System.Data.DataColumn columndtmLastLoggedIn;
            private global::System.Data.DataColumn columnblnRTIUIEnabled;
            private global::System.Data.DataColumn columnstrHMRCExportFolderPath;
            private global::System.Data.DataColumn columnlngSearchField;
            private global::System.Data.DataColumn columnlngComparisonField;
            private global::System.Data.DataColumn columnblnAutoGenerateEmpLetters;
            private global::System.Data.DataColumn columnblnProduceExportFilesAfterPayrollClosed;
            private global::System.Data.DataColumn columnlngFKRole;
            private global::System.Data.DataColumn columnblnDataSecurityAdviceRejected;
            private global::System.Data.DataColumn columnblnProcessPortalUpdates;
            private global::System.Data.DataColumn columnlngPKUser;

            public tblUserDataTable() {
                this.TableName = "tblUser";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strDisplayNameColumn { get { return this.columnstrDisplayName; } }
            public global::System.Data.DataColumn strUserNameColumn { get { return this.columnstrUserName; } }
            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }
            public global::System.Data.DataColumn blnLockedColumn { get { return this.columnblnLocked; } }
            public global::System.Data.DataColumn blnLoggedOnColumn { get { return this.columnblnLoggedOn; } }
            public global::System.Data.DataColumn blnSupervisorColumn { get { return this.columnblnSupervisor; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn blnRestoreWindowStateColumn { get { return this.columnblnRestoreWindowState; } }
            public global::System.Data.DataColumn blnShowSplashScreenColumn { get { return this.columnblnShowSplashScreen; } }
            public global::System.Data.DataColumn blnRestoreCurrentCompanyColumn { get { return this.columnblnRestoreCurrentCompany; } }
            public global::System.Data.DataColumn blnRestoreCurrentEmployeeColumn { get { return this.columnblnRestoreCurrentEmployee; } }
            public global::System.Data.DataColumn blnRestoreGroupingPriorityColumn { get { return this.columnblnRestoreGroupingPriority; } }
            public global::System.Data.DataColumn lngMDIWindowStateColumn { get { return this.columnlngMDIWindowState; } }
            public global::System.Data.DataColumn blnQPayModeColumn { get { return this.columnblnQPayMode; } }
            public global::System.Data.DataColumn blnArchiveColumn { get { return this.columnblnArchive; } }
            public global::System.Data.DataColumn blnQPayModeAllowedColumn { get { return this.columnblnQPayModeAllowed; } }
            public global::System.Data.DataColumn blnShowReportSelectionColumn { get { return this.columnblnShowReportSelection; } }
            public global::System.Data.DataColumn blnShowReportMaximizedColumn { get { return this.columnblnShowReportMaximized; } }
            public global::System.Data.DataColumn lngReportZoomLevelColumn { get { return this.columnlngReportZoomLevel; } }
            public global::System.Data.DataColumn strDefaultArchivePathColumn { get { return this.columnstrDefaultArchivePath; } }
            public global::System.Data.DataColumn blnCreateCompaniesColumn { get { return this.columnblnCreateCompanies; } }
            public global::System.Data.DataColumn lngFKCurrentSectionColumn { get { return this.columnlngFKCurrentSection; } }
            public global::System.Data.DataColumn blnFBIAllowedColumn { get { return this.columnblnFBIAllowed; } }
            public global::System.Data.DataColumn strUserDefinedLabel1Column { get { return this.columnstrUserDefinedLabel1; } }
            public global::System.Data.DataColumn strUserDefinedLabel2Column { get { return this.columnstrUserDefinedLabel2; } }
            public global::System.Data.DataColumn strUserDefinedLabel3Column { get { return this.columnstrUserDefinedLabel3; } }
            public global::System.Data.DataColumn strUserDefinedLabel4Column { get { return this.columnstrUserDefinedLabel4; } }
            public global::System.Data.DataColumn strUserDefinedLabel5Column { get { return this.columnstrUserDefinedLabel5; } }
            public global::System.Data.DataColumn blnDisableQuerySubColumn { get { return this.columnblnDisableQuerySub; } }
            public global::System.Data.DataColumn lngSelectNumberOfCompaniesColumn { get { return this.columnlngSelectNumberOfCompanies; } }
            public global::System.Data.DataColumn blnBackupAllowedColumn { get { return this.columnblnBackupAllowed; } }
            public global::System.Data.DataColumn lngCompanyIndexColumn { get { return this.columnlngCompanyIndex; } }
            public global::System.Data.DataColumn lngBulletinNumberColumn { get { return this.columnlngBulletinNumber; } }
            public global::System.Data.DataColumn blnHideBulletinMsgColumn { get { return this.columnblnHideBulletinMsg; } }
            public global::System.Data.DataColumn blnHideXMLMsgColumn { get { return this.columnblnHideXMLMsg; } }
            public global::System.Data.DataColumn lngLoginCountColumn { get { return this.columnlngLoginCount; } }
            public global::System.Data.DataColumn dtmLastLoggedInColumn { get { return this.columndtmLastLoggedIn; } }
            public global::System.Data.DataColumn blnRTIUIEnabledColumn { get { return this.columnblnRTIUIEnabled; } }
            public global::System.Data.DataColumn strHMRCExportFolderPathColumn { get { return this.columnstrHMRCExportFolderPath; } }
            public global::System.Data.DataColumn lngSearchFieldColumn { get { return this.columnlngSearchField; } }
            public global::System.Data.DataColumn lngComparisonFieldColumn { get { return this.columnlngComparisonField; } }
            public global::System.Data.DataColumn blnAutoGenerateEmpLettersColumn { get { return this.columnblnAutoGenerateEmpLetters; } }
            public global::System.Data.DataColumn blnProduceExportFilesAfterPayrollClosedColumn { get { return this.columnblnProduceExportFilesAfterPayrollClosed; } }
            public global::System.Data.DataColumn lngFKRoleColumn { get { return this.columnlngFKRole; } }
            public global::System.Data.DataColumn blnDataSecurityAdviceRejectedColumn { get { return this.columnblnDataSecurityAdviceRejected; } }
            public global::System.Data.DataColumn blnProcessPortalUpdatesColumn { get { return this.columnblnProcessPortalUpdates; } }
            public global::System.Data.DataColumn lngPKUserColumn { get { return this.columnlngPKUser; } }

            public int Count { get { return this.Rows.Count; } }

            public tblUserRow this[int index] { get { return ((tblUserRow)(this.Rows[index])); } }

            public void AddtblUserRow(tblUserRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblUserDataTable cln = ((tblUserDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblUserDataTable(); }

            internal void InitVars() {
                this.columnstrDisplayName = base.Columns["strDisplayName"];
                this.columnstrUserName = base.Columns["strUserName"];
                this.columnstrPassword = base.Columns["strPassword"];
                this.columnblnLocked = base.Columns["blnLocked"];
                this.columnblnLoggedOn = base.Columns["blnLoggedOn"];
                this.columnblnSupervisor = base.Columns["blnSupervisor"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnblnRestoreWindowState = base.Columns["blnRestoreWindowState"];
                this.columnblnShowSplashScreen = base.Columns["blnShowSplashScreen"];
                this.columnblnRestoreCurrentCompany = base.Columns["blnRestoreCurrentCompany"];
                this.columnblnRestoreCurrentEmployee = base.Columns["blnRestoreCurrentEmployee"];
                this.columnblnRestoreGroupingPriority = base.Columns["blnRestoreGroupingPriority"];
                this.columnlngMDIWindowState = base.Columns["lngMDIWindowState"];
                this.columnblnQPayMode = base.Columns["blnQPayMode"];
                this.columnblnArchive = base.Columns["blnArchive"];
                this.columnblnQPayModeAllowed = base.Columns["blnQPayModeAllowed"];
                this.columnblnShowReportSelection = base.Columns["blnShowReportSelection"];
                this.columnblnShowReportMaximized = base.Columns["blnShowReportMaximized"];
                this.columnlngReportZoomLevel = base.Columns["lngReportZoomLevel"];
                this.columnstrDefaultArchivePath = base.Columns["strDefaultArchivePath"];
                this.columnblnCreateCompanies = base.Columns["blnCreateCompanies"];
                this.columnlngFKCurrentSection = base.Columns["lngFKCurrentSection"];
                this.columnblnFBIAllowed = base.Columns["blnFBIAllowed"];
                this.columnstrUserDefinedLabel1 = base.Columns["strUserDefinedLabel1"];
                this.columnstrUserDefinedLabel2 = base.Columns["strUserDefinedLabel2"];
                this.columnstrUserDefinedLabel3 = base.Columns["strUserDefinedLabel3"];
                this.columnstrUserDefinedLabel4 = base.Columns["strUserDefinedLabel4"];
                this.columnstrUserDefinedLabel5 = base.Columns["strUserDefinedLabel5"];
                this.columnblnDisableQuerySub = base.Columns["blnDisableQuerySub"];
                this.columnlngSelectNumberOfCompanies = base.Columns["lngSelectNumberOfCompanies"];
                this.columnblnBackupAllowed = base.Columns["blnBackupAllowed"];
                this.columnlngCompanyIndex = base.Columns["lngCompanyIndex"];
                this.columnlngBulletinNumber = base.Columns["lngBulletinNumber"];
                this.columnblnHideBulletinMsg = base.Columns["blnHideBulletinMsg"];
                this.columnblnHideXMLMsg = base.Columns["blnHideXMLMsg"];
                this.columnlngLoginCount = base.Columns["lngLoginCount"];
                this.columndtmLastLoggedIn = base.Columns["dtmLastLoggedIn"];
                this.columnblnRTIUIEnabled = base.Columns["blnRTIUIEnabled"];
                this.columnstrHMRCExportFolderPath = base.Columns["strHMRCExportFolderPath"];
                this.columnlngSearchField = base.Columns["lngSearchField"];
                this.columnlngComparisonField = base.Columns["lngComparisonField"];
                this.columnblnAutoGenerateEmpLetters = base.Columns["blnAutoGenerateEmpLetters"];
                this.columnblnProduceExportFilesAfterPayrollClosed = base.Columns["blnProduceExportFilesAfterPayrollClosed"];
                this.columnlngFKRole = base.Columns["lngFKRole"];
                this.columnblnDataSecurityAdviceRejected = base.Columns["blnDataSecurityAdviceRejected"];
                this.columnblnProcessPortalUpdates = base.Columns["blnProcessPortalUpdates"];
                this.columnlngPKUser = base.Columns["lngPKUser"];
            }

            private void InitClass() {
                this.columnstrDisplayName = new global::System.Data.DataColumn("strDisplayName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDisplayName);
                this.columnstrUserName = new global::System.Data.DataColumn("strUserName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserName);
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
                this.columnblnLocked = new global::System.Data.DataColumn("blnLocked", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLocked);
                this.columnblnLoggedOn = new global::System.Data.DataColumn("blnLoggedOn", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLoggedOn);
                this.columnblnSupervisor = new global::System.Data.DataColumn("blnSupervisor", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSupervisor);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnblnRestoreWindowState = new global::System.Data.DataColumn("blnRestoreWindowState", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRestoreWindowState);
                this.columnblnShowSplashScreen = new global::System.Data.DataColumn("blnShowSplashScreen", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowSplashScreen);
                this.columnblnRestoreCurrentCompany = new global::System.Data.DataColumn("blnRestoreCurrentCompany", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRestoreCurrentCompany);
                this.columnblnRestoreCurrentEmployee = new global::System.Data.DataColumn("blnRestoreCurrentEmployee", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRestoreCurrentEmployee);
                this.columnblnRestoreGroupingPriority = new global::System.Data.DataColumn("blnRestoreGroupingPriority", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRestoreGroupingPriority);
                this.columnlngMDIWindowState = new global::System.Data.DataColumn("lngMDIWindowState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMDIWindowState);
                this.columnblnQPayMode = new global::System.Data.DataColumn("blnQPayMode", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnQPayMode);
                this.columnblnArchive = new global::System.Data.DataColumn("blnArchive", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnArchive);
                this.columnblnQPayModeAllowed = new global::System.Data.DataColumn("blnQPayModeAllowed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnQPayModeAllowed);
                this.columnblnShowReportSelection = new global::System.Data.DataColumn("blnShowReportSelection", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowReportSelection);
                this.columnblnShowReportMaximized = new global::System.Data.DataColumn("blnShowReportMaximized", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowReportMaximized);
                this.columnlngReportZoomLevel = new global::System.Data.DataColumn("lngReportZoomLevel", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngReportZoomLevel);
                this.columnstrDefaultArchivePath = new global::System.Data.DataColumn("strDefaultArchivePath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDefaultArchivePath);
                this.columnblnCreateCompanies = new global::System.Data.DataColumn("blnCreateCompanies", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCreateCompanies);
                this.columnlngFKCurrentSection = new global::System.Data.DataColumn("lngFKCurrentSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCurrentSection);
                this.columnblnFBIAllowed = new global::System.Data.DataColumn("blnFBIAllowed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFBIAllowed);
                this.columnstrUserDefinedLabel1 = new global::System.Data.DataColumn("strUserDefinedLabel1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel1);
                this.columnstrUserDefinedLabel2 = new global::System.Data.DataColumn("strUserDefinedLabel2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel2);
                this.columnstrUserDefinedLabel3 = new global::System.Data.DataColumn("strUserDefinedLabel3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel3);
                this.columnstrUserDefinedLabel4 = new global::System.Data.DataColumn("strUserDefinedLabel4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel4);
                this.columnstrUserDefinedLabel5 = new global::System.Data.DataColumn("strUserDefinedLabel5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel5);
                this.columnblnDisableQuerySub = new global::System.Data.DataColumn("blnDisableQuerySub", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisableQuerySub);
                this.columnlngSelectNumberOfCompanies = new global::System.Data.DataColumn("lngSelectNumberOfCompanies", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSelectNumberOfCompanies);
                this.columnblnBackupAllowed = new global::System.Data.DataColumn("blnBackupAllowed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBackupAllowed);
                this.columnlngCompanyIndex = new global::System.Data.DataColumn("lngCompanyIndex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCompanyIndex);
                this.columnlngBulletinNumber = new global::System.Data.DataColumn("lngBulletinNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBulletinNumber);
                this.columnblnHideBulletinMsg = new global::System.Data.DataColumn("blnHideBulletinMsg", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHideBulletinMsg);
                this.columnblnHideXMLMsg = new global::System.Data.DataColumn("blnHideXMLMsg", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHideXMLMsg);
                this.columnlngLoginCount = new global::System.Data.DataColumn("lngLoginCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLoginCount);
                this.columndtmLastLoggedIn = new global::System.Data.DataColumn("dtmLastLoggedIn", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLastLoggedIn);
                this.columnblnRTIUIEnabled = new global::System.Data.DataColumn("blnRTIUIEnabled", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRTIUIEnabled);
                this.columnstrHMRCExportFolderPath = new global::System.Data.DataColumn("strHMRCExportFolderPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHMRCExportFolderPath);
                this.columnlngSearchField = new global::System.Data.DataColumn("lngSearchField", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSearchField);
                this.columnlngComparisonField = new global::System.Data.DataColumn("lngComparisonField", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngComparisonField);
                this.columnblnAutoGenerateEmpLetters = new global::System.Data.DataColumn("blnAutoGenerateEmpLetters", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAutoGenerateEmpLetters);
                this.columnblnProduceExportFilesAfterPayrollClosed = new global::System.Data.DataColumn("blnProduceExportFilesAfterPayrollClosed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProduceExportFilesAfterPayrollClosed);
                this.columnlngFKRole = new global::System.Data.DataColumn("lngFKRole", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRole);
                this.columnblnDataSecurityAdviceRejected = new global::System.Data.DataColumn("blnDataSecurityAdviceRejected", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDataSecurityAdviceRejected);
                this.columnblnProcessPortalUpdates = new global::System.Data.DataColumn("blnProcessPortalUpdates", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProcessPortalUpdates);
                this.columnlngPKUser = new global::System.Data.DataColumn("lngPKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUser);
            }

            public tblUserRow NewtblUserRow() { return ((tblUserRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblUserRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblUserRow); }
        }

        public partial class tblUserRow : global::System.Data.DataRow {
            private tblUserDataTable tabletblUser;

            internal tblUserRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblUser = ((tblUserDataTable)(this.Table)); }

            public string strDisplayName {
                get {
                    try { return ((string)(this[this.tabletblUser.strDisplayNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDisplayName' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strDisplayNameColumn] = value; }
            }

            public string strUserName {
                get {
                    try { return ((string)(this[this.tabletblUser.strUserNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserName' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strUserNameColumn] = value; }
            }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tabletblUser.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strPasswordColumn] = value; }
            }

            public bool blnLocked {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnLockedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLocked' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnLockedColumn] = value; }
            }

            public bool blnLoggedOn {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnLoggedOnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLoggedOn' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnLoggedOnColumn] = value; }
            }

            public bool blnSupervisor {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnSupervisorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSupervisor' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnSupervisorColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblUser.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngFKCompanyColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblUser.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngFKEmployeeColumn] = value; }
            }

            public bool blnRestoreWindowState {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnRestoreWindowStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRestoreWindowState' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnRestoreWindowStateColumn] = value; }
            }

            public bool blnShowSplashScreen {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnShowSplashScreenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowSplashScreen' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnShowSplashScreenColumn] = value; }
            }

            public bool blnRestoreCurrentCompany {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnRestoreCurrentCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRestoreCurrentCompany' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnRestoreCurrentCompanyColumn] = value; }
            }

            public bool blnRestoreCurrentEmployee {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnRestoreCurrentEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRestoreCurrentEmployee' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnRestoreCurrentEmployeeColumn] = value; }
            }

            public bool blnRestoreGroupingPriority {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnRestoreGroupingPriorityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRestoreGroupingPriority' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnRestoreGroupingPriorityColumn] = value; }
            }

            public int lngMDIWindowState {
                get {
                    try { return ((int)(this[this.tabletblUser.lngMDIWindowStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMDIWindowState' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngMDIWindowStateColumn] = value; }
            }

            public bool blnQPayMode {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnQPayModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnQPayModeColumn] = value; }
            }

            public bool blnArchive {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnArchiveColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnArchive' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnArchiveColumn] = value; }
            }

            public bool blnQPayModeAllowed {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnQPayModeAllowedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayModeAllowed' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnQPayModeAllowedColumn] = value; }
            }

            public bool blnShowReportSelection {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnShowReportSelectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowReportSelection' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnShowReportSelectionColumn] = value; }
            }

            public bool blnShowReportMaximized {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnShowReportMaximizedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowReportMaximized' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnShowReportMaximizedColumn] = value; }
            }

            public int lngReportZoomLevel {
                get {
                    try { return ((int)(this[this.tabletblUser.lngReportZoomLevelColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngReportZoomLevel' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngReportZoomLevelColumn] = value; }
            }

            public string strDefaultArchivePath {
                get {
                    try { return ((string)(this[this.tabletblUser.strDefaultArchivePathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDefaultArchivePath' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strDefaultArchivePathColumn] = value; }
            }

            public bool blnCreateCompanies {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnCreateCompaniesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCreateCompanies' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnCreateCompaniesColumn] = value; }
            }

            public int lngFKCurrentSection {
                get {
                    try { return ((int)(this[this.tabletblUser.lngFKCurrentSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCurrentSection' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngFKCurrentSectionColumn] = value; }
            }

            public bool blnFBIAllowed {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnFBIAllowedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFBIAllowed' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnFBIAllowedColumn] = value; }
            }

            public string strUserDefinedLabel1 {
                get {
                    try { return ((string)(this[this.tabletblUser.strUserDefinedLabel1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel1' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strUserDefinedLabel1Column] = value; }
            }

            public string strUserDefinedLabel2 {
                get {
                    try { return ((string)(this[this.tabletblUser.strUserDefinedLabel2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel2' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strUserDefinedLabel2Column] = value; }
            }

            public string strUserDefinedLabel3 {
                get {
                    try { return ((string)(this[this.tabletblUser.strUserDefinedLabel3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel3' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strUserDefinedLabel3Column] = value; }
            }

            public string strUserDefinedLabel4 {
                get {
                    try { return ((string)(this[this.tabletblUser.strUserDefinedLabel4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel4' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strUserDefinedLabel4Column] = value; }
            }

            public string strUserDefinedLabel5 {
                get {
                    try { return ((string)(this[this.tabletblUser.strUserDefinedLabel5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel5' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strUserDefinedLabel5Column] = value; }
            }

            public bool blnDisableQuerySub {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnDisableQuerySubColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisableQuerySub' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnDisableQuerySubColumn] = value; }
            }

            public int lngSelectNumberOfCompanies {
                get {
                    try { return ((int)(this[this.tabletblUser.lngSelectNumberOfCompaniesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSelectNumberOfCompanies' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngSelectNumberOfCompaniesColumn] = value; }
            }

            public bool blnBackupAllowed {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnBackupAllowedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBackupAllowed' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnBackupAllowedColumn] = value; }
            }

            public int lngCompanyIndex {
                get {
                    try { return ((int)(this[this.tabletblUser.lngCompanyIndexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCompanyIndex' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngCompanyIndexColumn] = value; }
            }

            public int lngBulletinNumber {
                get {
                    try { return ((int)(this[this.tabletblUser.lngBulletinNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBulletinNumber' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngBulletinNumberColumn] = value; }
            }

            public bool blnHideBulletinMsg {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnHideBulletinMsgColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHideBulletinMsg' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnHideBulletinMsgColumn] = value; }
            }

            public bool blnHideXMLMsg {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnHideXMLMsgColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHideXMLMsg' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnHideXMLMsgColumn] = value; }
            }

            public int lngLoginCount {
                get {
                    try { return ((int)(this[this.tabletblUser.lngLoginCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLoginCount' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngLoginCountColumn] = value; }
            }

            public global::System.DateTime dtmLastLoggedIn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblUser.dtmLastLoggedInColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastLoggedIn' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.dtmLastLoggedInColumn] = value; }
            }

            public bool blnRTIUIEnabled {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnRTIUIEnabledColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRTIUIEnabled' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnRTIUIEnabledColumn] = value; }
            }

            public string strHMRCExportFolderPath {
                get {
                    try { return ((string)(this[this.tabletblUser.strHMRCExportFolderPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHMRCExportFolderPath' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.strHMRCExportFolderPathColumn] = value; }
            }

            public int lngSearchField {
                get {
                    try { return ((int)(this[this.tabletblUser.lngSearchFieldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSearchField' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngSearchFieldColumn] = value; }
            }

            public int lngComparisonField {
                get {
                    try { return ((int)(this[this.tabletblUser.lngComparisonFieldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngComparisonField' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngComparisonFieldColumn] = value; }
            }

            public bool blnAutoGenerateEmpLetters {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnAutoGenerateEmpLettersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAutoGenerateEmpLetters' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnAutoGenerateEmpLettersColumn] = value; }
            }

            public bool blnProduceExportFilesAfterPayrollClosed {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnProduceExportFilesAfterPayrollClosedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProduceExportFilesAfterPayrollClosed' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnProduceExportFilesAfterPayrollClosedColumn] = value; }
            }

            public int lngFKRole {
                get {
                    try { return ((int)(this[this.tabletblUser.lngFKRoleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRole' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngFKRoleColumn] = value; }
            }

            public bool blnDataSecurityAdviceRejected {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnDataSecurityAdviceRejectedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDataSecurityAdviceRejected' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnDataSecurityAdviceRejectedColumn] = value; }
            }

            public bool blnProcessPortalUpdates {
                get {
                    try { return ((bool)(this[this.tabletblUser.blnProcessPortalUpdatesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProcessPortalUpdates' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.blnProcessPortalUpdatesColumn] = value; }
            }

            public int lngPKUser {
                get {
                    try { return ((int)(this[this.tabletblUser.lngPKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUser' in table 'tblUser' is DBNull.", e); }
                }
                set { this[this.tabletblUser.lngPKUserColumn] = value; }
            }
        }
    }
}
