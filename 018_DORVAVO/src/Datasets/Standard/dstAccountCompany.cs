// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAccountCompany : global::System.Data.DataSet {
        private tblAccountCompanyDataTable tabletblAccountCompany;

        public dstAccountCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAccountCompanyDataTable tblAccountCompany { get { return this.tabletblAccountCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstAccountCompany cln = ((dstAccountCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAccountCompany = ((tblAccountCompanyDataTable)(base.Tables["tblAccountCompany"]));
            if ((this.tabletblAccountCompany != null)) {
                this.tabletblAccountCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAccountCompany";
            this.tabletblAccountCompany = new tblAccountCompanyDataTable();
            base.Tables.Add(this.tabletblAccountCompany);
        }

        public partial class tblAccountCompanyDataTable : global::System.Data.TypedTableBase<tblAccountCompanyRow> {
            private global::System.Data.DataColumn columnlngPKAccountCompany;
            private global::System.Data.DataColumn columnlngFKAccount;
            private global::System.Data.DataColumn columnlngFKCompany;

            public tblAccountCompanyDataTable() {
                this.TableName = "tblAccountCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAccountCompanyColumn { get { return this.columnlngPKAccountCompany; } }
            public global::System.Data.DataColumn lngFKAccountColumn { get { return this.columnlngFKAccount; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAccountCompanyRow this[int index] { get { return ((tblAccountCompanyRow)(this.Rows[index])); } }

            public void AddtblAccountCompanyRow(tblAccountCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAccountCompanyDataTable cln = ((tblAccountCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAccountCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngPKAccountCompany = base.Columns["lngPKAccountCompany"];
                this.columnlngFKAccount = base.Columns["lngFKAccount"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
            }

            private void InitClass() {
                this.columnlngPKAccountCompany = new global::System.Data.DataColumn("lngPKAccountCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAccountCompany);
                this.columnlngFKAccount = new global::System.Data.DataColumn("lngFKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAccount);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
            }

            public tblAccountCompanyRow NewtblAccountCompanyRow() { return ((tblAccountCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAccountCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAccountCompanyRow); }
        }

        public partial class tblAccountCompanyRow : global::System.Data.DataRow {
            private tblAccountCompanyDataTable tabletblAccountCompany;

            internal tblAccountCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAccountCompany = ((tblAccountCompanyDataTable)(this.Table)); }

            public int lngPKAccountCompany {
                get {
                    try { return ((int)(this[this.tabletblAccountCompany.lngPKAccountCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAccountCompany' in table 'tblAccountCompany' is DBNull.", e); }
                }
                set { this[this.tabletblAccountCompany.lngPKAccountCompanyColumn] = value; }
            }

            public int lngFKAccount {
                get {
                    try { return ((int)(this[this.tabletblAccountCompany.lngFKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAccount' in table 'tblAccountCompany' is DBNull.", e); }
                }
                set { this[this.tabletblAccountCompany.lngFKAccountColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblAccountCompany.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblAccountCompany' is DBNull.", e); }
                }
                set { this[this.tabletblAccountCompany.lngFKCompanyColumn] = value; }
            }
        }
    }
}
