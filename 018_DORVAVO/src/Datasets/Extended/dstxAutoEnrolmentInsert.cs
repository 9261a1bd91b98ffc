// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAutoEnrolmentInsert : global::System.Data.DataSet {
        private vwAutoEnrolmentInsertDataTable tablevwAutoEnrolmentInsert;

        public dstxAutoEnrolmentInsert() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwAutoEnrolmentInsertDataTable vwAutoEnrolmentInsert { get { return this.tablevwAutoEnrolmentInsert; } }

        public override global::System.Data.DataSet Clone() {
            dstxAutoEnrolmentInsert cln = ((dstxAutoEnrolmentInsert)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwAutoEnrolmentInsert = ((vwAutoEnrolmentInsertDataTable)(base.Tables["vwAutoEnrolmentInsert"]));
            if ((this.tablevwAutoEnrolmentInsert != null)) {
                this.tablevwAutoEnrolmentInsert.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAutoEnrolmentInsert";
            this.tablevwAutoEnrolmentInsert = new vwAutoEnrolmentInsertDataTable();
            base.Tables.Add(this.tablevwAutoEnrolmentInsert);
        }

        public partial class vwAutoEnrolmentInsertDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentInsertRow> {

            public vwAutoEnrolmentInsertDataTable() {
                this.TableName = "vwAutoEnrolmentInsert";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwAutoEnrolmentInsertRow this[int index] { get { return ((vwAutoEnrolmentInsertRow)(this.Rows[index])); } }

            public void AddvwAutoEnrolmentInsertRow(vwAutoEnrolmentInsertRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwAutoEnrolmentInsertDataTable cln = ((vwAutoEnrolmentInsertDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwAutoEnrolmentInsertDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwAutoEnrolmentInsertRow NewvwAutoEnrolmentInsertRow() { return ((vwAutoEnrolmentInsertRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwAutoEnrolmentInsertRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwAutoEnrolmentInsertRow); }
        }

        public partial class vwAutoEnrolmentInsertRow : global::System.Data.DataRow {
            private vwAutoEnrolmentInsertDataTable tablevwAutoEnrolmentInsert;

            internal vwAutoEnrolmentInsertRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwAutoEnrolmentInsert = ((vwAutoEnrolmentInsertDataTable)(this.Table)); }
        }
    }
}
