// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPayASPP : global::System.Data.DataSet {
        private vwPortalPayASPPDataTable tablevwPortalPayASPP;

        public dstxPortalPayASPP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayASPPDataTable vwPortalPayASPP { get { return this.tablevwPortalPayASPP; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPayASPP cln = ((dstxPortalPayASPP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPayASPP = ((vwPortalPayASPPDataTable)(base.Tables["vwPortalPayASPP"]));
            if ((this.tablevwPortalPayASPP != null)) {
                this.tablevwPortalPayASPP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPayASPP";
            this.tablevwPortalPayASPP = new vwPortalPayASPPDataTable();
            base.Tables.Add(this.tablevwPortalPayASPP);
        }

        public partial class vwPortalPayASPPDataTable : global::System.Data.TypedTableBase<vwPortalPayASPPRow> {
            private global::System.Data.DataColumn columnlngPKPayASPP;

            public vwPortalPayASPPDataTable() {
                this.TableName = "vwPortalPayASPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayASPPColumn { get { return this.columnlngPKPayASPP; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayASPPRow this[int index] { get { return ((vwPortalPayASPPRow)(this.Rows[index])); } }

            public void AddvwPortalPayASPPRow(vwPortalPayASPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayASPPDataTable cln = ((vwPortalPayASPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayASPPDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayASPP = base.Columns["lngPKPayASPP"];
            }

            private void InitClass() {
                this.columnlngPKPayASPP = new global::System.Data.DataColumn("lngPKPayASPP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayASPP);
            }

            public vwPortalPayASPPRow NewvwPortalPayASPPRow() { return ((vwPortalPayASPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayASPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayASPPRow); }
        }

        public partial class vwPortalPayASPPRow : global::System.Data.DataRow {
            private vwPortalPayASPPDataTable tablevwPortalPayASPP;

            internal vwPortalPayASPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPayASPP = ((vwPortalPayASPPDataTable)(this.Table)); }

            public int lngPKPayASPP {
                get {
                    try { return ((int)(this[this.tablevwPortalPayASPP.lngPKPayASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayASPP' in table 'vwPortalPayASPP' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayASPP.lngPKPayASPPColumn] = value; }
            }
        }
    }
}
