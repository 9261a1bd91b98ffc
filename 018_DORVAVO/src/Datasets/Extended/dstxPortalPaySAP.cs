// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPaySAP : global::System.Data.DataSet {
        private vwPortalPaySAPDataTable tablevwPortalPaySAP;

        public dstxPortalPaySAP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPaySAPDataTable vwPortalPaySAP { get { return this.tablevwPortalPaySAP; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPaySAP cln = ((dstxPortalPaySAP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPaySAP = ((vwPortalPaySAPDataTable)(base.Tables["vwPortalPaySAP"]));
            if ((this.tablevwPortalPaySAP != null)) {
                this.tablevwPortalPaySAP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPaySAP";
            this.tablevwPortalPaySAP = new vwPortalPaySAPDataTable();
            base.Tables.Add(this.tablevwPortalPaySAP);
        }

        public partial class vwPortalPaySAPDataTable : global::System.Data.TypedTableBase<vwPortalPaySAPRow> {

            public vwPortalPaySAPDataTable() {
                this.TableName = "vwPortalPaySAP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalPaySAPRow this[int index] { get { return ((vwPortalPaySAPRow)(this.Rows[index])); } }

            public void AddvwPortalPaySAPRow(vwPortalPaySAPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPaySAPDataTable cln = ((vwPortalPaySAPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPaySAPDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalPaySAPRow NewvwPortalPaySAPRow() { return ((vwPortalPaySAPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPaySAPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPaySAPRow); }
        }

        public partial class vwPortalPaySAPRow : global::System.Data.DataRow {
            private vwPortalPaySAPDataTable tablevwPortalPaySAP;

            internal vwPortalPaySAPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPaySAP = ((vwPortalPaySAPDataTable)(this.Table)); }
        }
    }
}
