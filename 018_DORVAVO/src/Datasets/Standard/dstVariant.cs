// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstVariant : global::System.Data.DataSet {
        private tblVariantDataTable tabletblVariant;

        public dstVariant() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblVariantDataTable tblVariant { get { return this.tabletblVariant; } }

        public override global::System.Data.DataSet Clone() {
            dstVariant cln = ((dstVariant)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblVariant = ((tblVariantDataTable)(base.Tables["tblVariant"]));
            if ((this.tabletblVariant != null)) {
                this.tabletblVariant.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstVariant";
            this.tabletblVariant = new tblVariantDataTable();
            base.Tables.Add(this.tabletblVariant);
        }

        public partial class tblVariantDataTable : global::System.Data.TypedTableBase<tblVariantRow> {
            private global::System.Data.DataColumn columnlngPKVariant;
            private global::System.Data.DataColumn columnlngVariantType;
            private global::System.Data.DataColumn columnstrApplicationTitle;
            private global::System.Data.DataColumn columnblnEnableVPLink;
            private global::System.Data.DataColumn columnstrVPFileLocation;
            private global::System.Data.DataColumn columnblnVPImportLocked;
            private global::System.Data.DataColumn columnblnBatchImportLocked;
            private global::System.Data.DataColumn columnstrBatchLockedUser;
            private global::System.Data.DataColumn columnstrBatchPath;
            private global::System.Data.DataColumn columnstrImportFilePath;
            private global::System.Data.DataColumn columnstrPaySSFilePath;
            private global::System.Data.DataColumn columnstrCSVEmployeeImportPath;
            private global::System.Data.DataColumn columnstrCSVCompanyExportPath;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrTelephoneNumber;
            private global::System.Data.DataColumn columnstrRenewWebsite;
            private global::System.Data.DataColumn columnstrOrderformWebsite;
            private global::System.Data.DataColumn columnstrBulletinWebsite;

            public tblVariantDataTable() {
                this.TableName = "tblVariant";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKVariantColumn { get { return this.columnlngPKVariant; } }
            public global::System.Data.DataColumn lngVariantTypeColumn { get { return this.columnlngVariantType; } }
            public global::System.Data.DataColumn strApplicationTitleColumn { get { return this.columnstrApplicationTitle; } }
            public global::System.Data.DataColumn blnEnableVPLinkColumn { get { return this.columnblnEnableVPLink; } }
            public global::System.Data.DataColumn strVPFileLocationColumn { get { return this.columnstrVPFileLocation; } }
            public global::System.Data.DataColumn blnVPImportLockedColumn { get { return this.columnblnVPImportLocked; } }
            public global::System.Data.DataColumn blnBatchImportLockedColumn { get { return this.columnblnBatchImportLocked; } }
            public global::System.Data.DataColumn strBatchLockedUserColumn { get { return this.columnstrBatchLockedUser; } }
            public global::System.Data.DataColumn strBatchPathColumn { get { return this.columnstrBatchPath; } }
            public global::System.Data.DataColumn strImportFilePathColumn { get { return this.columnstrImportFilePath; } }
            public global::System.Data.DataColumn strPaySSFilePathColumn { get { return this.columnstrPaySSFilePath; } }
            public global::System.Data.DataColumn strCSVEmployeeImportPathColumn { get { return this.columnstrCSVEmployeeImportPath; } }
            public global::System.Data.DataColumn strCSVCompanyExportPathColumn { get { return this.columnstrCSVCompanyExportPath; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strTelephoneNumberColumn { get { return this.columnstrTelephoneNumber; } }
            public global::System.Data.DataColumn strRenewWebsiteColumn { get { return this.columnstrRenewWebsite; } }
            public global::System.Data.DataColumn strOrderformWebsiteColumn { get { return this.columnstrOrderformWebsite; } }
            public global::System.Data.DataColumn strBulletinWebsiteColumn { get { return this.columnstrBulletinWebsite; } }

            public int Count { get { return this.Rows.Count; } }

            public tblVariantRow this[int index] { get { return ((tblVariantRow)(this.Rows[index])); } }

            public void AddtblVariantRow(tblVariantRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblVariantDataTable cln = ((tblVariantDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblVariantDataTable(); }

            internal void InitVars() {
                this.columnlngPKVariant = base.Columns["lngPKVariant"];
                this.columnlngVariantType = base.Columns["lngVariantType"];
                this.columnstrApplicationTitle = base.Columns["strApplicationTitle"];
                this.columnblnEnableVPLink = base.Columns["blnEnableVPLink"];
                this.columnstrVPFileLocation = base.Columns["strVPFileLocation"];
                this.columnblnVPImportLocked = base.Columns["blnVPImportLocked"];
                this.columnblnBatchImportLocked = base.Columns["blnBatchImportLocked"];
                this.columnstrBatchLockedUser = base.Columns["strBatchLockedUser"];
                this.columnstrBatchPath = base.Columns["strBatchPath"];
                this.columnstrImportFilePath = base.Columns["strImportFilePath"];
                this.columnstrPaySSFilePath = base.Columns["strPaySSFilePath"];
                this.columnstrCSVEmployeeImportPath = base.Columns["strCSVEmployeeImportPath"];
                this.columnstrCSVCompanyExportPath = base.Columns["strCSVCompanyExportPath"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrTelephoneNumber = base.Columns["strTelephoneNumber"];
                this.columnstrRenewWebsite = base.Columns["strRenewWebsite"];
                this.columnstrOrderformWebsite = base.Columns["strOrderformWebsite"];
                this.columnstrBulletinWebsite = base.Columns["strBulletinWebsite"];
            }

            private void InitClass() {
                this.columnlngPKVariant = new global::System.Data.DataColumn("lngPKVariant", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKVariant);
                this.columnlngVariantType = new global::System.Data.DataColumn("lngVariantType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngVariantType);
                this.columnstrApplicationTitle = new global::System.Data.DataColumn("strApplicationTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrApplicationTitle);
                this.columnblnEnableVPLink = new global::System.Data.DataColumn("blnEnableVPLink", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEnableVPLink);
                this.columnstrVPFileLocation = new global::System.Data.DataColumn("strVPFileLocation", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVPFileLocation);
                this.columnblnVPImportLocked = new global::System.Data.DataColumn("blnVPImportLocked", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnVPImportLocked);
                this.columnblnBatchImportLocked = new global::System.Data.DataColumn("blnBatchImportLocked", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBatchImportLocked);
                this.columnstrBatchLockedUser = new global::System.Data.DataColumn("strBatchLockedUser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBatchLockedUser);
                this.columnstrBatchPath = new global::System.Data.DataColumn("strBatchPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBatchPath);
                this.columnstrImportFilePath = new global::System.Data.DataColumn("strImportFilePath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrImportFilePath);
                this.columnstrPaySSFilePath = new global::System.Data.DataColumn("strPaySSFilePath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPaySSFilePath);
                this.columnstrCSVEmployeeImportPath = new global::System.Data.DataColumn("strCSVEmployeeImportPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCSVEmployeeImportPath);
                this.columnstrCSVCompanyExportPath = new global::System.Data.DataColumn("strCSVCompanyExportPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCSVCompanyExportPath);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrTelephoneNumber = new global::System.Data.DataColumn("strTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneNumber);
                this.columnstrRenewWebsite = new global::System.Data.DataColumn("strRenewWebsite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRenewWebsite);
                this.columnstrOrderformWebsite = new global::System.Data.DataColumn("strOrderformWebsite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOrderformWebsite);
                this.columnstrBulletinWebsite = new global::System.Data.DataColumn("strBulletinWebsite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBulletinWebsite);
            }

            public tblVariantRow NewtblVariantRow() { return ((tblVariantRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblVariantRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblVariantRow); }
        }

        public partial class tblVariantRow : global::System.Data.DataRow {
            private tblVariantDataTable tabletblVariant;

            internal tblVariantRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblVariant = ((tblVariantDataTable)(this.Table)); }

            public int lngPKVariant {
                get {
                    try { return ((int)(this[this.tabletblVariant.lngPKVariantColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKVariant' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.lngPKVariantColumn] = value; }
            }

            public int lngVariantType {
                get {
                    try { return ((int)(this[this.tabletblVariant.lngVariantTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngVariantType' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.lngVariantTypeColumn] = value; }
            }

            public string strApplicationTitle {
                get {
                    try { return ((string)(this[this.tabletblVariant.strApplicationTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strApplicationTitle' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strApplicationTitleColumn] = value; }
            }

            public bool blnEnableVPLink {
                get {
                    try { return ((bool)(this[this.tabletblVariant.blnEnableVPLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEnableVPLink' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.blnEnableVPLinkColumn] = value; }
            }

            public string strVPFileLocation {
                get {
                    try { return ((string)(this[this.tabletblVariant.strVPFileLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVPFileLocation' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strVPFileLocationColumn] = value; }
            }

            public bool blnVPImportLocked {
                get {
                    try { return ((bool)(this[this.tabletblVariant.blnVPImportLockedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnVPImportLocked' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.blnVPImportLockedColumn] = value; }
            }

            public bool blnBatchImportLocked {
                get {
                    try { return ((bool)(this[this.tabletblVariant.blnBatchImportLockedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBatchImportLocked' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.blnBatchImportLockedColumn] = value; }
            }

            public string strBatchLockedUser {
                get {
                    try { return ((string)(this[this.tabletblVariant.strBatchLockedUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBatchLockedUser' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strBatchLockedUserColumn] = value; }
            }

            public string strBatchPath {
                get {
                    try { return ((string)(this[this.tabletblVariant.strBatchPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBatchPath' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strBatchPathColumn] = value; }
            }

            public string strImportFilePath {
                get {
                    try { return ((string)(this[this.tabletblVariant.strImportFilePathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strImportFilePath' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strImportFilePathColumn] = value; }
            }

            public string strPaySSFilePath {
                get {
                    try { return ((string)(this[this.tabletblVariant.strPaySSFilePathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPaySSFilePath' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strPaySSFilePathColumn] = value; }
            }

            public string strCSVEmployeeImportPath {
                get {
                    try { return ((string)(this[this.tabletblVariant.strCSVEmployeeImportPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCSVEmployeeImportPath' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strCSVEmployeeImportPathColumn] = value; }
            }

            public string strCSVCompanyExportPath {
                get {
                    try { return ((string)(this[this.tabletblVariant.strCSVCompanyExportPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCSVCompanyExportPath' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strCSVCompanyExportPathColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblVariant.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strCompanyNameColumn] = value; }
            }

            public string strTelephoneNumber {
                get {
                    try { return ((string)(this[this.tabletblVariant.strTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneNumber' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strTelephoneNumberColumn] = value; }
            }

            public string strRenewWebsite {
                get {
                    try { return ((string)(this[this.tabletblVariant.strRenewWebsiteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRenewWebsite' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strRenewWebsiteColumn] = value; }
            }

            public string strOrderformWebsite {
                get {
                    try { return ((string)(this[this.tabletblVariant.strOrderformWebsiteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOrderformWebsite' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strOrderformWebsiteColumn] = value; }
            }

            public string strBulletinWebsite {
                get {
                    try { return ((string)(this[this.tabletblVariant.strBulletinWebsiteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBulletinWebsite' in table 'tblVariant' is DBNull.", e); }
                }
                set { this[this.tabletblVariant.strBulletinWebsiteColumn] = value; }
            }
        }
    }
}
