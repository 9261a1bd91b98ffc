// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPayAEO : global::System.Data.DataSet {
        private vwPortalPayAEODataTable tablevwPortalPayAEO;

        public dstxPortalPayAEO() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayAEODataTable vwPortalPayAEO { get { return this.tablevwPortalPayAEO; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPayAEO cln = ((dstxPortalPayAEO)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPayAEO = ((vwPortalPayAEODataTable)(base.Tables["vwPortalPayAEO"]));
            if ((this.tablevwPortalPayAEO != null)) {
                this.tablevwPortalPayAEO.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPayAEO";
            this.tablevwPortalPayAEO = new vwPortalPayAEODataTable();
            base.Tables.Add(this.tablevwPortalPayAEO);
        }

        public partial class vwPortalPayAEODataTable : global::System.Data.TypedTableBase<vwPortalPayAEORow> {
            private global::System.Data.DataColumn columnlngPKPayAEO;

            public vwPortalPayAEODataTable() {
                this.TableName = "vwPortalPayAEO";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayAEOColumn { get { return this.columnlngPKPayAEO; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayAEORow this[int index] { get { return ((vwPortalPayAEORow)(this.Rows[index])); } }

            public void AddvwPortalPayAEORow(vwPortalPayAEORow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayAEODataTable cln = ((vwPortalPayAEODataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayAEODataTable(); }

            internal void InitVars() {
                this.columnlngPKPayAEO = base.Columns["lngPKPayAEO"];
            }

            private void InitClass() {
                this.columnlngPKPayAEO = new global::System.Data.DataColumn("lngPKPayAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayAEO);
            }

            public vwPortalPayAEORow NewvwPortalPayAEORow() { return ((vwPortalPayAEORow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayAEORow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayAEORow); }
        }

        public partial class vwPortalPayAEORow : global::System.Data.DataRow {
            private vwPortalPayAEODataTable tablevwPortalPayAEO;

            internal vwPortalPayAEORow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPayAEO = ((vwPortalPayAEODataTable)(this.Table)); }

            public int lngPKPayAEO {
                get {
                    try { return ((int)(this[this.tablevwPortalPayAEO.lngPKPayAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayAEO' in table 'vwPortalPayAEO' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayAEO.lngPKPayAEOColumn] = value; }
            }
        }
    }
}
