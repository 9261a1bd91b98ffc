// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyPensionSyncScope : global::System.Data.DataSet {
        private vwSelectCompanyPensionSyncScopeWhereRequiredDataTable tablevwSelectCompanyPensionSyncScopeWhereRequired;

        public dstxCompanyPensionSyncScope() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwSelectCompanyPensionSyncScopeWhereRequiredDataTable vwSelectCompanyPensionSyncScopeWhereRequired { get { return this.tablevwSelectCompanyPensionSyncScopeWhereRequired; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyPensionSyncScope cln = ((dstxCompanyPensionSyncScope)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwSelectCompanyPensionSyncScopeWhereRequired = ((vwSelectCompanyPensionSyncScopeWhereRequiredDataTable)(base.Tables["vwSelectCompanyPensionSyncScopeWhereRequired"]));
            if ((this.tablevwSelectCompanyPensionSyncScopeWhereRequired != null)) {
                this.tablevwSelectCompanyPensionSyncScopeWhereRequired.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyPensionSyncScope";
            this.tablevwSelectCompanyPensionSyncScopeWhereRequired = new vwSelectCompanyPensionSyncScopeWhereRequiredDataTable();
            base.Tables.Add(this.tablevwSelectCompanyPensionSyncScopeWhereRequired);
        }

        public partial class vwSelectCompanyPensionSyncScopeWhereRequiredDataTable : global::System.Data.TypedTableBase<vwSelectCompanyPensionSyncScopeWhereRequiredRow> {
            private global::System.Data.DataColumn columnstrSchemeRef;
            private global::System.Data.DataColumn columnstrBeneficiaryType;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnstrPayeRef;

            public vwSelectCompanyPensionSyncScopeWhereRequiredDataTable() {
                this.TableName = "vwSelectCompanyPensionSyncScopeWhereRequired";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strSchemeRefColumn { get { return this.columnstrSchemeRef; } }
            public global::System.Data.DataColumn strBeneficiaryTypeColumn { get { return this.columnstrBeneficiaryType; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn strPayeRefColumn { get { return this.columnstrPayeRef; } }

            public int Count { get { return this.Rows.Count; } }

            public vwSelectCompanyPensionSyncScopeWhereRequiredRow this[int index] { get { return ((vwSelectCompanyPensionSyncScopeWhereRequiredRow)(this.Rows[index])); } }

            public void AddvwSelectCompanyPensionSyncScopeWhereRequiredRow(vwSelectCompanyPensionSyncScopeWhereRequiredRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwSelectCompanyPensionSyncScopeWhereRequiredDataTable cln = ((vwSelectCompanyPensionSyncScopeWhereRequiredDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwSelectCompanyPensionSyncScopeWhereRequiredDataTable(); }

            internal void InitVars() {
                this.columnstrSchemeRef = base.Columns["strSchemeRef"];
                this.columnstrBeneficiaryType = base.Columns["strBeneficiaryType"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnstrPayeRef = base.Columns["strPayeRef"];
            }

            private void InitClass() {
                this.columnstrSchemeRef = new global::System.Data.DataColumn("strSchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSchemeRef);
                this.columnstrBeneficiaryType = new global::System.Data.DataColumn("strBeneficiaryType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryType);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnstrPayeRef = new global::System.Data.DataColumn("strPayeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayeRef);
            }

            public vwSelectCompanyPensionSyncScopeWhereRequiredRow NewvwSelectCompanyPensionSyncScopeWhereRequiredRow() { return ((vwSelectCompanyPensionSyncScopeWhereRequiredRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwSelectCompanyPensionSyncScopeWhereRequiredRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwSelectCompanyPensionSyncScopeWhereRequiredRow); }
        }

        public partial class vwSelectCompanyPensionSyncScopeWhereRequiredRow : global::System.Data.DataRow {
            private vwSelectCompanyPensionSyncScopeWhereRequiredDataTable tablevwSelectCompanyPensionSyncScopeWhereRequired;

            internal vwSelectCompanyPensionSyncScopeWhereRequiredRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwSelectCompanyPensionSyncScopeWhereRequired = ((vwSelectCompanyPensionSyncScopeWhereRequiredDataTable)(this.Table)); }

            public string strSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.strSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSchemeRef' in table 'vwSelectCompanyPensionSyncScopeWhereRequired' is DBNull.", e); }
                }
                set { this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.strSchemeRefColumn] = value; }
            }

            public string strBeneficiaryType {
                get {
                    try { return ((string)(this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.strBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryType' in table 'vwSelectCompanyPensionSyncScopeWhereRequired' is DBNull.", e); }
                }
                set { this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.strBeneficiaryTypeColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwSelectCompanyPensionSyncScopeWhereRequired' is DBNull.", e); }
                }
                set { this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.lngPKCompanyColumn] = value; }
            }

            public string strPayeRef {
                get {
                    try { return ((string)(this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.strPayeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayeRef' in table 'vwSelectCompanyPensionSyncScopeWhereRequired' is DBNull.", e); }
                }
                set { this[this.tablevwSelectCompanyPensionSyncScopeWhereRequired.strPayeRefColumn] = value; }
            }
        }
    }
}
