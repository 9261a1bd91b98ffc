// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPayPensionFund : global::System.Data.DataSet {
        private vwPortalPayPensionFundDataTable tablevwPortalPayPensionFund;

        public dstxPortalPayPensionFund() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayPensionFundDataTable vwPortalPayPensionFund { get { return this.tablevwPortalPayPensionFund; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPayPensionFund cln = ((dstxPortalPayPensionFund)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPayPensionFund = ((vwPortalPayPensionFundDataTable)(base.Tables["vwPortalPayPensionFund"]));
            if ((this.tablevwPortalPayPensionFund != null)) {
                this.tablevwPortalPayPensionFund.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPayPensionFund";
            this.tablevwPortalPayPensionFund = new vwPortalPayPensionFundDataTable();
            base.Tables.Add(this.tablevwPortalPayPensionFund);
        }

        public partial class vwPortalPayPensionFundDataTable : global::System.Data.TypedTableBase<vwPortalPayPensionFundRow> {
            private global::System.Data.DataColumn columnlngPKPayPensionFund;

            public vwPortalPayPensionFundDataTable() {
                this.TableName = "vwPortalPayPensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayPensionFundColumn { get { return this.columnlngPKPayPensionFund; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayPensionFundRow this[int index] { get { return ((vwPortalPayPensionFundRow)(this.Rows[index])); } }

            public void AddvwPortalPayPensionFundRow(vwPortalPayPensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayPensionFundDataTable cln = ((vwPortalPayPensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayPensionFundDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayPensionFund = base.Columns["lngPKPayPensionFund"];
            }

            private void InitClass() {
                this.columnlngPKPayPensionFund = new global::System.Data.DataColumn("lngPKPayPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayPensionFund);
            }

            public vwPortalPayPensionFundRow NewvwPortalPayPensionFundRow() { return ((vwPortalPayPensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayPensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayPensionFundRow); }
        }

        public partial class vwPortalPayPensionFundRow : global::System.Data.DataRow {
            private vwPortalPayPensionFundDataTable tablevwPortalPayPensionFund;

            internal vwPortalPayPensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPayPensionFund = ((vwPortalPayPensionFundDataTable)(this.Table)); }

            public int lngPKPayPensionFund {
                get {
                    try { return ((int)(this[this.tablevwPortalPayPensionFund.lngPKPayPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayPensionFund' in table 'vwPortalPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayPensionFund.lngPKPayPensionFundColumn] = value; }
            }
        }
    }
}
