// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyDefaultPensionSummary : global::System.Data.DataSet {
        private vwCompanyDefaultPensionSummaryDataTable tablevwCompanyDefaultPensionSummary;

        public dstxCompanyDefaultPensionSummary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyDefaultPensionSummaryDataTable vwCompanyDefaultPensionSummary { get { return this.tablevwCompanyDefaultPensionSummary; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyDefaultPensionSummary cln = ((dstxCompanyDefaultPensionSummary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyDefaultPensionSummary = ((vwCompanyDefaultPensionSummaryDataTable)(base.Tables["vwCompanyDefaultPensionSummary"]));
            if ((this.tablevwCompanyDefaultPensionSummary != null)) {
                this.tablevwCompanyDefaultPensionSummary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyDefaultPensionSummary";
            this.tablevwCompanyDefaultPensionSummary = new vwCompanyDefaultPensionSummaryDataTable();
            base.Tables.Add(this.tablevwCompanyDefaultPensionSummary);
        }

        public partial class vwCompanyDefaultPensionSummaryDataTable : global::System.Data.TypedTableBase<vwCompanyDefaultPensionSummaryRow> {

            public vwCompanyDefaultPensionSummaryDataTable() {
                this.TableName = "vwCompanyDefaultPensionSummary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwCompanyDefaultPensionSummaryRow this[int index] { get { return ((vwCompanyDefaultPensionSummaryRow)(this.Rows[index])); } }

            public void AddvwCompanyDefaultPensionSummaryRow(vwCompanyDefaultPensionSummaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyDefaultPensionSummaryDataTable cln = ((vwCompanyDefaultPensionSummaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyDefaultPensionSummaryDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwCompanyDefaultPensionSummaryRow NewvwCompanyDefaultPensionSummaryRow() { return ((vwCompanyDefaultPensionSummaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyDefaultPensionSummaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyDefaultPensionSummaryRow); }
        }

        public partial class vwCompanyDefaultPensionSummaryRow : global::System.Data.DataRow {
            private vwCompanyDefaultPensionSummaryDataTable tablevwCompanyDefaultPensionSummary;

            internal vwCompanyDefaultPensionSummaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyDefaultPensionSummary = ((vwCompanyDefaultPensionSummaryDataTable)(this.Table)); }
        }
    }
}
