// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPaymentSource : global::System.Data.DataSet {
        private vwPortalPaymentSourceDataTable tablevwPortalPaymentSource;

        public dstxPortalPaymentSource() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPaymentSourceDataTable vwPortalPaymentSource { get { return this.tablevwPortalPaymentSource; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPaymentSource cln = ((dstxPortalPaymentSource)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPaymentSource = ((vwPortalPaymentSourceDataTable)(base.Tables["vwPortalPaymentSource"]));
            if ((this.tablevwPortalPaymentSource != null)) {
                this.tablevwPortalPaymentSource.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPaymentSource";
            this.tablevwPortalPaymentSource = new vwPortalPaymentSourceDataTable();
            base.Tables.Add(this.tablevwPortalPaymentSource);
        }

        public partial class vwPortalPaymentSourceDataTable : global::System.Data.TypedTableBase<vwPortalPaymentSourceRow> {

            public vwPortalPaymentSourceDataTable() {
                this.TableName = "vwPortalPaymentSource";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalPaymentSourceRow this[int index] { get { return ((vwPortalPaymentSourceRow)(this.Rows[index])); } }

            public void AddvwPortalPaymentSourceRow(vwPortalPaymentSourceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPaymentSourceDataTable cln = ((vwPortalPaymentSourceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPaymentSourceDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalPaymentSourceRow NewvwPortalPaymentSourceRow() { return ((vwPortalPaymentSourceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPaymentSourceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPaymentSourceRow); }
        }

        public partial class vwPortalPaymentSourceRow : global::System.Data.DataRow {
            private vwPortalPaymentSourceDataTable tablevwPortalPaymentSource;

            internal vwPortalPaymentSourceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPaymentSource = ((vwPortalPaymentSourceDataTable)(this.Table)); }
        }
    }
}
