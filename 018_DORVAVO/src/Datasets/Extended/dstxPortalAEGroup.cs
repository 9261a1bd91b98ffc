// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalAEGroup : global::System.Data.DataSet {
        private vwPortalAEGroupDataTable tablevwPortalAEGroup;

        public dstxPortalAEGroup() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalAEGroupDataTable vwPortalAEGroup { get { return this.tablevwPortalAEGroup; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalAEGroup cln = ((dstxPortalAEGroup)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalAEGroup = ((vwPortalAEGroupDataTable)(base.Tables["vwPortalAEGroup"]));
            if ((this.tablevwPortalAEGroup != null)) {
                this.tablevwPortalAEGroup.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalAEGroup";
            this.tablevwPortalAEGroup = new vwPortalAEGroupDataTable();
            base.Tables.Add(this.tablevwPortalAEGroup);
        }

        public partial class vwPortalAEGroupDataTable : global::System.Data.TypedTableBase<vwPortalAEGroupRow> {

            public vwPortalAEGroupDataTable() {
                this.TableName = "vwPortalAEGroup";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalAEGroupRow this[int index] { get { return ((vwPortalAEGroupRow)(this.Rows[index])); } }

            public void AddvwPortalAEGroupRow(vwPortalAEGroupRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalAEGroupDataTable cln = ((vwPortalAEGroupDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalAEGroupDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalAEGroupRow NewvwPortalAEGroupRow() { return ((vwPortalAEGroupRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalAEGroupRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalAEGroupRow); }
        }

        public partial class vwPortalAEGroupRow : global::System.Data.DataRow {
            private vwPortalAEGroupDataTable tablevwPortalAEGroup;

            internal vwPortalAEGroupRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalAEGroup = ((vwPortalAEGroupDataTable)(this.Table)); }
        }
    }
}
