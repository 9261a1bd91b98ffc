// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCredentialCompany : global::System.Data.DataSet {
        private tblCredentialCompanyDataTable tabletblCredentialCompany;

        public dstCredentialCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCredentialCompanyDataTable tblCredentialCompany { get { return this.tabletblCredentialCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstCredentialCompany cln = ((dstCredentialCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCredentialCompany = ((tblCredentialCompanyDataTable)(base.Tables["tblCredentialCompany"]));
            if ((this.tabletblCredentialCompany != null)) {
                this.tabletblCredentialCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCredentialCompany";
            this.tabletblCredentialCompany = new tblCredentialCompanyDataTable();
            base.Tables.Add(this.tabletblCredentialCompany);
        }

        public partial class tblCredentialCompanyDataTable : global::System.Data.TypedTableBase<tblCredentialCompanyRow> {
            private global::System.Data.DataColumn columnlngPKCredentialCompany;
            private global::System.Data.DataColumn columnlngFKAccount;
            private global::System.Data.DataColumn columnlngFKCompany;

            public tblCredentialCompanyDataTable() {
                this.TableName = "tblCredentialCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCredentialCompanyColumn { get { return this.columnlngPKCredentialCompany; } }
            public global::System.Data.DataColumn lngFKAccountColumn { get { return this.columnlngFKAccount; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCredentialCompanyRow this[int index] { get { return ((tblCredentialCompanyRow)(this.Rows[index])); } }

            public void AddtblCredentialCompanyRow(tblCredentialCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCredentialCompanyDataTable cln = ((tblCredentialCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCredentialCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngPKCredentialCompany = base.Columns["lngPKCredentialCompany"];
                this.columnlngFKAccount = base.Columns["lngFKAccount"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
            }

            private void InitClass() {
                this.columnlngPKCredentialCompany = new global::System.Data.DataColumn("lngPKCredentialCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCredentialCompany);
                this.columnlngFKAccount = new global::System.Data.DataColumn("lngFKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAccount);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
            }

            public tblCredentialCompanyRow NewtblCredentialCompanyRow() { return ((tblCredentialCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCredentialCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCredentialCompanyRow); }
        }

        public partial class tblCredentialCompanyRow : global::System.Data.DataRow {
            private tblCredentialCompanyDataTable tabletblCredentialCompany;

            internal tblCredentialCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCredentialCompany = ((tblCredentialCompanyDataTable)(this.Table)); }

            public int lngPKCredentialCompany {
                get {
                    try { return ((int)(this[this.tabletblCredentialCompany.lngPKCredentialCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCredentialCompany' in table 'tblCredentialCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialCompany.lngPKCredentialCompanyColumn] = value; }
            }

            public int lngFKAccount {
                get {
                    try { return ((int)(this[this.tabletblCredentialCompany.lngFKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAccount' in table 'tblCredentialCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialCompany.lngFKAccountColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCredentialCompany.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCredentialCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialCompany.lngFKCompanyColumn] = value; }
            }
        }
    }
}
