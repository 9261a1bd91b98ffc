// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstSectionActivity : global::System.Data.DataSet {
        private tblSectionActivityDataTable tabletblSectionActivity;

        public dstSectionActivity() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblSectionActivityDataTable tblSectionActivity { get { return this.tabletblSectionActivity; } }

        public override global::System.Data.DataSet Clone() {
            dstSectionActivity cln = ((dstSectionActivity)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblSectionActivity = ((tblSectionActivityDataTable)(base.Tables["tblSectionActivity"]));
            if ((this.tabletblSectionActivity != null)) {
                this.tabletblSectionActivity.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstSectionActivity";
            this.tabletblSectionActivity = new tblSectionActivityDataTable();
            base.Tables.Add(this.tabletblSectionActivity);
        }

        public partial class tblSectionActivityDataTable : global::System.Data.TypedTableBase<tblSectionActivityRow> {
            private global::System.Data.DataColumn columnlngPKSectionActivity;
            private global::System.Data.DataColumn columnlngFKSection;
            private global::System.Data.DataColumn columnlngFKActivity;

            public tblSectionActivityDataTable() {
                this.TableName = "tblSectionActivity";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSectionActivityColumn { get { return this.columnlngPKSectionActivity; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn lngFKActivityColumn { get { return this.columnlngFKActivity; } }

            public int Count { get { return this.Rows.Count; } }

            public tblSectionActivityRow this[int index] { get { return ((tblSectionActivityRow)(this.Rows[index])); } }

            public void AddtblSectionActivityRow(tblSectionActivityRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblSectionActivityDataTable cln = ((tblSectionActivityDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblSectionActivityDataTable(); }

            internal void InitVars() {
                this.columnlngPKSectionActivity = base.Columns["lngPKSectionActivity"];
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnlngFKActivity = base.Columns["lngFKActivity"];
            }

            private void InitClass() {
                this.columnlngPKSectionActivity = new global::System.Data.DataColumn("lngPKSectionActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSectionActivity);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnlngFKActivity = new global::System.Data.DataColumn("lngFKActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKActivity);
            }

            public tblSectionActivityRow NewtblSectionActivityRow() { return ((tblSectionActivityRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblSectionActivityRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblSectionActivityRow); }
        }

        public partial class tblSectionActivityRow : global::System.Data.DataRow {
            private tblSectionActivityDataTable tabletblSectionActivity;

            internal tblSectionActivityRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblSectionActivity = ((tblSectionActivityDataTable)(this.Table)); }

            public int lngPKSectionActivity {
                get {
                    try { return ((int)(this[this.tabletblSectionActivity.lngPKSectionActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSectionActivity' in table 'tblSectionActivity' is DBNull.", e); }
                }
                set { this[this.tabletblSectionActivity.lngPKSectionActivityColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tabletblSectionActivity.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'tblSectionActivity' is DBNull.", e); }
                }
                set { this[this.tabletblSectionActivity.lngFKSectionColumn] = value; }
            }

            public int lngFKActivity {
                get {
                    try { return ((int)(this[this.tabletblSectionActivity.lngFKActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKActivity' in table 'tblSectionActivity' is DBNull.", e); }
                }
                set { this[this.tabletblSectionActivity.lngFKActivityColumn] = value; }
            }
        }
    }
}
