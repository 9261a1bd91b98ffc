// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPensionFundAndLastPaidPeriod : global::System.Data.DataSet {
        private vwPensionFundAndLastPaidTaxPeriodDataTable tablevwPensionFundAndLastPaidTaxPeriod;

        public dstxPensionFundAndLastPaidPeriod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPensionFundAndLastPaidTaxPeriodDataTable vwPensionFundAndLastPaidTaxPeriod { get { return this.tablevwPensionFundAndLastPaidTaxPeriod; } }

        public override global::System.Data.DataSet Clone() {
            dstxPensionFundAndLastPaidPeriod cln = ((dstxPensionFundAndLastPaidPeriod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPensionFundAndLastPaidTaxPeriod = ((vwPensionFundAndLastPaidTaxPeriodDataTable)(base.Tables["vwPensionFundAndLastPaidTaxPeriod"]));
            if ((this.tablevwPensionFundAndLastPaidTaxPeriod != null)) {
                this.tablevwPensionFundAndLastPaidTaxPeriod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPensionFundAndLastPaidPeriod";
            this.tablevwPensionFundAndLastPaidTaxPeriod = new vwPensionFundAndLastPaidTaxPeriodDataTable();
            base.Tables.Add(this.tablevwPensionFundAndLastPaidTaxPeriod);
        }

        public partial class vwPensionFundAndLastPaidTaxPeriodDataTable : global::System.Data.TypedTableBase<vwPensionFundAndLastPaidTaxPeriodRow> {

            public vwPensionFundAndLastPaidTaxPeriodDataTable() {
                this.TableName = "vwPensionFundAndLastPaidTaxPeriod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPensionFundAndLastPaidTaxPeriodRow this[int index] { get { return ((vwPensionFundAndLastPaidTaxPeriodRow)(this.Rows[index])); } }

            public void AddvwPensionFundAndLastPaidTaxPeriodRow(vwPensionFundAndLastPaidTaxPeriodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPensionFundAndLastPaidTaxPeriodDataTable cln = ((vwPensionFundAndLastPaidTaxPeriodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPensionFundAndLastPaidTaxPeriodDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPensionFundAndLastPaidTaxPeriodRow NewvwPensionFundAndLastPaidTaxPeriodRow() { return ((vwPensionFundAndLastPaidTaxPeriodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPensionFundAndLastPaidTaxPeriodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPensionFundAndLastPaidTaxPeriodRow); }
        }

        public partial class vwPensionFundAndLastPaidTaxPeriodRow : global::System.Data.DataRow {
            private vwPensionFundAndLastPaidTaxPeriodDataTable tablevwPensionFundAndLastPaidTaxPeriod;

            internal vwPensionFundAndLastPaidTaxPeriodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPensionFundAndLastPaidTaxPeriod = ((vwPensionFundAndLastPaidTaxPeriodDataTable)(this.Table)); }
        }
    }
}
