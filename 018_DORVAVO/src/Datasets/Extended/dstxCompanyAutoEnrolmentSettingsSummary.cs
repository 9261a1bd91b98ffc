// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyAutoEnrolmentSettingsSummary : global::System.Data.DataSet {
        private vwCompanyAutoEnrolmentSettingsSummaryDataTable tablevwCompanyAutoEnrolmentSettingsSummary;

        public dstxCompanyAutoEnrolmentSettingsSummary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyAutoEnrolmentSettingsSummaryDataTable vwCompanyAutoEnrolmentSettingsSummary { get { return this.tablevwCompanyAutoEnrolmentSettingsSummary; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyAutoEnrolmentSettingsSummary cln = ((dstxCompanyAutoEnrolmentSettingsSummary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyAutoEnrolmentSettingsSummary = ((vwCompanyAutoEnrolmentSettingsSummaryDataTable)(base.Tables["vwCompanyAutoEnrolmentSettingsSummary"]));
            if ((this.tablevwCompanyAutoEnrolmentSettingsSummary != null)) {
                this.tablevwCompanyAutoEnrolmentSettingsSummary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyAutoEnrolmentSettingsSummary";
            this.tablevwCompanyAutoEnrolmentSettingsSummary = new vwCompanyAutoEnrolmentSettingsSummaryDataTable();
            base.Tables.Add(this.tablevwCompanyAutoEnrolmentSettingsSummary);
        }

        public partial class vwCompanyAutoEnrolmentSettingsSummaryDataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentSettingsSummaryRow> {

            public vwCompanyAutoEnrolmentSettingsSummaryDataTable() {
                this.TableName = "vwCompanyAutoEnrolmentSettingsSummary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwCompanyAutoEnrolmentSettingsSummaryRow this[int index] { get { return ((vwCompanyAutoEnrolmentSettingsSummaryRow)(this.Rows[index])); } }

            public void AddvwCompanyAutoEnrolmentSettingsSummaryRow(vwCompanyAutoEnrolmentSettingsSummaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyAutoEnrolmentSettingsSummaryDataTable cln = ((vwCompanyAutoEnrolmentSettingsSummaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyAutoEnrolmentSettingsSummaryDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwCompanyAutoEnrolmentSettingsSummaryRow NewvwCompanyAutoEnrolmentSettingsSummaryRow() { return ((vwCompanyAutoEnrolmentSettingsSummaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyAutoEnrolmentSettingsSummaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyAutoEnrolmentSettingsSummaryRow); }
        }

        public partial class vwCompanyAutoEnrolmentSettingsSummaryRow : global::System.Data.DataRow {
            private vwCompanyAutoEnrolmentSettingsSummaryDataTable tablevwCompanyAutoEnrolmentSettingsSummary;

            internal vwCompanyAutoEnrolmentSettingsSummaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyAutoEnrolmentSettingsSummary = ((vwCompanyAutoEnrolmentSettingsSummaryDataTable)(this.Table)); }
        }
    }
}
