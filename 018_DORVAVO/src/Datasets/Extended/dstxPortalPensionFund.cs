// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPensionFund : global::System.Data.DataSet {
        private vwPortalPensionFundDataTable tablevwPortalPensionFund;

        public dstxPortalPensionFund() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPensionFundDataTable vwPortalPensionFund { get { return this.tablevwPortalPensionFund; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPensionFund cln = ((dstxPortalPensionFund)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPensionFund = ((vwPortalPensionFundDataTable)(base.Tables["vwPortalPensionFund"]));
            if ((this.tablevwPortalPensionFund != null)) {
                this.tablevwPortalPensionFund.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPensionFund";
            this.tablevwPortalPensionFund = new vwPortalPensionFundDataTable();
            base.Tables.Add(this.tablevwPortalPensionFund);
        }

        public partial class vwPortalPensionFundDataTable : global::System.Data.TypedTableBase<vwPortalPensionFundRow> {
            private global::System.Data.DataColumn columnlngPKPensionFund;

            public vwPortalPensionFundDataTable() {
                this.TableName = "vwPortalPensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionFundColumn { get { return this.columnlngPKPensionFund; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPensionFundRow this[int index] { get { return ((vwPortalPensionFundRow)(this.Rows[index])); } }

            public void AddvwPortalPensionFundRow(vwPortalPensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPensionFundDataTable cln = ((vwPortalPensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPensionFundDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionFund = base.Columns["lngPKPensionFund"];
            }

            private void InitClass() {
                this.columnlngPKPensionFund = new global::System.Data.DataColumn("lngPKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFund);
            }

            public vwPortalPensionFundRow NewvwPortalPensionFundRow() { return ((vwPortalPensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPensionFundRow); }
        }

        public partial class vwPortalPensionFundRow : global::System.Data.DataRow {
            private vwPortalPensionFundDataTable tablevwPortalPensionFund;

            internal vwPortalPensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPensionFund = ((vwPortalPensionFundDataTable)(this.Table)); }

            public int lngPKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwPortalPensionFund.lngPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFund' in table 'vwPortalPensionFund' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPensionFund.lngPKPensionFundColumn] = value; }
            }
        }
    }
}
