// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPaySharedPL : global::System.Data.DataSet {
        private vwPortalPaySharedPLDataTable tablevwPortalPaySharedPL;

        public dstxPortalPaySharedPL() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPaySharedPLDataTable vwPortalPaySharedPL { get { return this.tablevwPortalPaySharedPL; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPaySharedPL cln = ((dstxPortalPaySharedPL)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPaySharedPL = ((vwPortalPaySharedPLDataTable)(base.Tables["vwPortalPaySharedPL"]));
            if ((this.tablevwPortalPaySharedPL != null)) {
                this.tablevwPortalPaySharedPL.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPaySharedPL";
            this.tablevwPortalPaySharedPL = new vwPortalPaySharedPLDataTable();
            base.Tables.Add(this.tablevwPortalPaySharedPL);
        }

        public partial class vwPortalPaySharedPLDataTable : global::System.Data.TypedTableBase<vwPortalPaySharedPLRow> {

            public vwPortalPaySharedPLDataTable() {
                this.TableName = "vwPortalPaySharedPL";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalPaySharedPLRow this[int index] { get { return ((vwPortalPaySharedPLRow)(this.Rows[index])); } }

            public void AddvwPortalPaySharedPLRow(vwPortalPaySharedPLRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPaySharedPLDataTable cln = ((vwPortalPaySharedPLDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPaySharedPLDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalPaySharedPLRow NewvwPortalPaySharedPLRow() { return ((vwPortalPaySharedPLRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPaySharedPLRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPaySharedPLRow); }
        }

        public partial class vwPortalPaySharedPLRow : global::System.Data.DataRow {
            private vwPortalPaySharedPLDataTable tablevwPortalPaySharedPL;

            internal vwPortalPaySharedPLRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPaySharedPL = ((vwPortalPaySharedPLDataTable)(this.Table)); }
        }
    }
}
