// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyActivity : global::System.Data.DataSet {
        private tblCompanyActivityDataTable tabletblCompanyActivity;

        public dstCompanyActivity() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyActivityDataTable tblCompanyActivity { get { return this.tabletblCompanyActivity; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyActivity cln = ((dstCompanyActivity)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyActivity = ((tblCompanyActivityDataTable)(base.Tables["tblCompanyActivity"]));
            if ((this.tabletblCompanyActivity != null)) {
                this.tabletblCompanyActivity.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyActivity";
            this.tabletblCompanyActivity = new tblCompanyActivityDataTable();
            base.Tables.Add(this.tabletblCompanyActivity);
        }

        public partial class tblCompanyActivityDataTable : global::System.Data.TypedTableBase<tblCompanyActivityRow> {
            private global::System.Data.DataColumn columnlngPKCompanyActivity;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKActivity;

            public tblCompanyActivityDataTable() {
                this.TableName = "tblCompanyActivity";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyActivityColumn { get { return this.columnlngPKCompanyActivity; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKActivityColumn { get { return this.columnlngFKActivity; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyActivityRow this[int index] { get { return ((tblCompanyActivityRow)(this.Rows[index])); } }

            public void AddtblCompanyActivityRow(tblCompanyActivityRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyActivityDataTable cln = ((tblCompanyActivityDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyActivityDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyActivity = base.Columns["lngPKCompanyActivity"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKActivity = base.Columns["lngFKActivity"];
            }

            private void InitClass() {
                this.columnlngPKCompanyActivity = new global::System.Data.DataColumn("lngPKCompanyActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyActivity);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKActivity = new global::System.Data.DataColumn("lngFKActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKActivity);
            }

            public tblCompanyActivityRow NewtblCompanyActivityRow() { return ((tblCompanyActivityRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyActivityRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyActivityRow); }
        }

        public partial class tblCompanyActivityRow : global::System.Data.DataRow {
            private tblCompanyActivityDataTable tabletblCompanyActivity;

            internal tblCompanyActivityRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyActivity = ((tblCompanyActivityDataTable)(this.Table)); }

            public int lngPKCompanyActivity {
                get {
                    try { return ((int)(this[this.tabletblCompanyActivity.lngPKCompanyActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyActivity' in table 'tblCompanyActivity' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyActivity.lngPKCompanyActivityColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyActivity.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyActivity' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyActivity.lngFKCompanyColumn] = value; }
            }

            public int lngFKActivity {
                get {
                    try { return ((int)(this[this.tabletblCompanyActivity.lngFKActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKActivity' in table 'tblCompanyActivity' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyActivity.lngFKActivityColumn] = value; }
            }
        }
    }
}
