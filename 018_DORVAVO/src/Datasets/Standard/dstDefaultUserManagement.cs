// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDefaultUserManagement : global::System.Data.DataSet {
        private tblDefaultUserManagementDataTable tabletblDefaultUserManagement;

        public dstDefaultUserManagement() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblDefaultUserManagementDataTable tblDefaultUserManagement { get { return this.tabletblDefaultUserManagement; } }

        public override global::System.Data.DataSet Clone() {
            dstDefaultUserManagement cln = ((dstDefaultUserManagement)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblDefaultUserManagement = ((tblDefaultUserManagementDataTable)(base.Tables["tblDefaultUserManagement"]));
            if ((this.tabletblDefaultUserManagement != null)) {
                this.tabletblDefaultUserManagement.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDefaultUserManagement";
            this.tabletblDefaultUserManagement = new tblDefaultUserManagementDataTable();
            base.Tables.Add(this.tabletblDefaultUserManagement);
        }

        public partial class tblDefaultUserManagementDataTable : global::System.Data.TypedTableBase<tblDefaultUserManagementRow> {
            private global::System.Data.DataColumn columnlngPKDefaultUserManagement;
            private global::System.Data.DataColumn columnblnChangeEmployee;
            private global::System.Data.DataColumn columnblnDeleteEmployee;
            private global::System.Data.DataColumn columnblnViewEmployee;
            private global::System.Data.DataColumn columnblnBackProcessEmployee;
            private global::System.Data.DataColumn columnblnViewCompany;
            private global::System.Data.DataColumn columnblnChangeCompany;
            private global::System.Data.DataColumn columnblnFBI;
            private global::System.Data.DataColumn columnblnSupervisor;
            private global::System.Data.DataColumn columnblnAllowPayrollMode;
            private global::System.Data.DataColumn columnblnShowReportSelection;
            private global::System.Data.DataColumn columnblnCreateCompanies;
            private global::System.Data.DataColumn columnblnBackupAllowed;
            private global::System.Data.DataColumn columnblnHideBulletinMsg;
            private global::System.Data.DataColumn columnblnProcessPortalUpdates;

            public tblDefaultUserManagementDataTable() {
                this.TableName = "tblDefaultUserManagement";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKDefaultUserManagementColumn { get { return this.columnlngPKDefaultUserManagement; } }
            public global::System.Data.DataColumn blnChangeEmployeeColumn { get { return this.columnblnChangeEmployee; } }
            public global::System.Data.DataColumn blnDeleteEmployeeColumn { get { return this.columnblnDeleteEmployee; } }
            public global::System.Data.DataColumn blnViewEmployeeColumn { get { return this.columnblnViewEmployee; } }
            public global::System.Data.DataColumn blnBackProcessEmployeeColumn { get { return this.columnblnBackProcessEmployee; } }
            public global::System.Data.DataColumn blnViewCompanyColumn { get { return this.columnblnViewCompany; } }
            public global::System.Data.DataColumn blnChangeCompanyColumn { get { return this.columnblnChangeCompany; } }
            public global::System.Data.DataColumn blnFBIColumn { get { return this.columnblnFBI; } }
            public global::System.Data.DataColumn blnSupervisorColumn { get { return this.columnblnSupervisor; } }
            public global::System.Data.DataColumn blnAllowPayrollModeColumn { get { return this.columnblnAllowPayrollMode; } }
            public global::System.Data.DataColumn blnShowReportSelectionColumn { get { return this.columnblnShowReportSelection; } }
            public global::System.Data.DataColumn blnCreateCompaniesColumn { get { return this.columnblnCreateCompanies; } }
            public global::System.Data.DataColumn blnBackupAllowedColumn { get { return this.columnblnBackupAllowed; } }
            public global::System.Data.DataColumn blnHideBulletinMsgColumn { get { return this.columnblnHideBulletinMsg; } }
            public global::System.Data.DataColumn blnProcessPortalUpdatesColumn { get { return this.columnblnProcessPortalUpdates; } }

            public int Count { get { return this.Rows.Count; } }

            public tblDefaultUserManagementRow this[int index] { get { return ((tblDefaultUserManagementRow)(this.Rows[index])); } }

            public void AddtblDefaultUserManagementRow(tblDefaultUserManagementRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblDefaultUserManagementDataTable cln = ((tblDefaultUserManagementDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblDefaultUserManagementDataTable(); }

            internal void InitVars() {
                this.columnlngPKDefaultUserManagement = base.Columns["lngPKDefaultUserManagement"];
                this.columnblnChangeEmployee = base.Columns["blnChangeEmployee"];
                this.columnblnDeleteEmployee = base.Columns["blnDeleteEmployee"];
                this.columnblnViewEmployee = base.Columns["blnViewEmployee"];
                this.columnblnBackProcessEmployee = base.Columns["blnBackProcessEmployee"];
                this.columnblnViewCompany = base.Columns["blnViewCompany"];
                this.columnblnChangeCompany = base.Columns["blnChangeCompany"];
                this.columnblnFBI = base.Columns["blnFBI"];
                this.columnblnSupervisor = base.Columns["blnSupervisor"];
                this.columnblnAllowPayrollMode = base.Columns["blnAllowPayrollMode"];
                this.columnblnShowReportSelection = base.Columns["blnShowReportSelection"];
                this.columnblnCreateCompanies = base.Columns["blnCreateCompanies"];
                this.columnblnBackupAllowed = base.Columns["blnBackupAllowed"];
                this.columnblnHideBulletinMsg = base.Columns["blnHideBulletinMsg"];
                this.columnblnProcessPortalUpdates = base.Columns["blnProcessPortalUpdates"];
            }

            private void InitClass() {
                this.columnlngPKDefaultUserManagement = new global::System.Data.DataColumn("lngPKDefaultUserManagement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKDefaultUserManagement);
                this.columnblnChangeEmployee = new global::System.Data.DataColumn("blnChangeEmployee", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnChangeEmployee);
                this.columnblnDeleteEmployee = new global::System.Data.DataColumn("blnDeleteEmployee", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeleteEmployee);
                this.columnblnViewEmployee = new global::System.Data.DataColumn("blnViewEmployee", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnViewEmployee);
                this.columnblnBackProcessEmployee = new global::System.Data.DataColumn("blnBackProcessEmployee", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBackProcessEmployee);
                this.columnblnViewCompany = new global::System.Data.DataColumn("blnViewCompany", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnViewCompany);
                this.columnblnChangeCompany = new global::System.Data.DataColumn("blnChangeCompany", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnChangeCompany);
                this.columnblnFBI = new global::System.Data.DataColumn("blnFBI", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFBI);
                this.columnblnSupervisor = new global::System.Data.DataColumn("blnSupervisor", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSupervisor);
                this.columnblnAllowPayrollMode = new global::System.Data.DataColumn("blnAllowPayrollMode", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAllowPayrollMode);
                this.columnblnShowReportSelection = new global::System.Data.DataColumn("blnShowReportSelection", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowReportSelection);
                this.columnblnCreateCompanies = new global::System.Data.DataColumn("blnCreateCompanies", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCreateCompanies);
                this.columnblnBackupAllowed = new global::System.Data.DataColumn("blnBackupAllowed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBackupAllowed);
                this.columnblnHideBulletinMsg = new global::System.Data.DataColumn("blnHideBulletinMsg", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHideBulletinMsg);
                this.columnblnProcessPortalUpdates = new global::System.Data.DataColumn("blnProcessPortalUpdates", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProcessPortalUpdates);
            }

            public tblDefaultUserManagementRow NewtblDefaultUserManagementRow() { return ((tblDefaultUserManagementRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblDefaultUserManagementRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblDefaultUserManagementRow); }
        }

        public partial class tblDefaultUserManagementRow : global::System.Data.DataRow {
            private tblDefaultUserManagementDataTable tabletblDefaultUserManagement;

            internal tblDefaultUserManagementRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblDefaultUserManagement = ((tblDefaultUserManagementDataTable)(this.Table)); }

            public int lngPKDefaultUserManagement {
                get {
                    try { return ((int)(this[this.tabletblDefaultUserManagement.lngPKDefaultUserManagementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKDefaultUserManagement' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.lngPKDefaultUserManagementColumn] = value; }
            }

            public bool blnChangeEmployee {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnChangeEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnChangeEmployee' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnChangeEmployeeColumn] = value; }
            }

            public bool blnDeleteEmployee {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnDeleteEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeleteEmployee' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnDeleteEmployeeColumn] = value; }
            }

            public bool blnViewEmployee {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnViewEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnViewEmployee' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnViewEmployeeColumn] = value; }
            }

            public bool blnBackProcessEmployee {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnBackProcessEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBackProcessEmployee' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnBackProcessEmployeeColumn] = value; }
            }

            public bool blnViewCompany {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnViewCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnViewCompany' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnViewCompanyColumn] = value; }
            }

            public bool blnChangeCompany {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnChangeCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnChangeCompany' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnChangeCompanyColumn] = value; }
            }

            public bool blnFBI {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnFBIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFBI' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnFBIColumn] = value; }
            }

            public bool blnSupervisor {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnSupervisorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSupervisor' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnSupervisorColumn] = value; }
            }

            public bool blnAllowPayrollMode {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnAllowPayrollModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAllowPayrollMode' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnAllowPayrollModeColumn] = value; }
            }

            public bool blnShowReportSelection {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnShowReportSelectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowReportSelection' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnShowReportSelectionColumn] = value; }
            }

            public bool blnCreateCompanies {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnCreateCompaniesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCreateCompanies' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnCreateCompaniesColumn] = value; }
            }

            public bool blnBackupAllowed {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnBackupAllowedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBackupAllowed' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnBackupAllowedColumn] = value; }
            }

            public bool blnHideBulletinMsg {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnHideBulletinMsgColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHideBulletinMsg' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnHideBulletinMsgColumn] = value; }
            }

            public bool blnProcessPortalUpdates {
                get {
                    try { return ((bool)(this[this.tabletblDefaultUserManagement.blnProcessPortalUpdatesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProcessPortalUpdates' in table 'tblDefaultUserManagement' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultUserManagement.blnProcessPortalUpdatesColumn] = value; }
            }
        }
    }
}
