// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalEmployeePensionFund : global::System.Data.DataSet {
        private vwPortalEmployeePensionFundDataTable tablevwPortalEmployeePensionFund;

        public dstxPortalEmployeePensionFund() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalEmployeePensionFundDataTable vwPortalEmployeePensionFund { get { return this.tablevwPortalEmployeePensionFund; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalEmployeePensionFund cln = ((dstxPortalEmployeePensionFund)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalEmployeePensionFund = ((vwPortalEmployeePensionFundDataTable)(base.Tables["vwPortalEmployeePensionFund"]));
            if ((this.tablevwPortalEmployeePensionFund != null)) {
                this.tablevwPortalEmployeePensionFund.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalEmployeePensionFund";
            this.tablevwPortalEmployeePensionFund = new vwPortalEmployeePensionFundDataTable();
            base.Tables.Add(this.tablevwPortalEmployeePensionFund);
        }

        public partial class vwPortalEmployeePensionFundDataTable : global::System.Data.TypedTableBase<vwPortalEmployeePensionFundRow> {
            private global::System.Data.DataColumn columnlngPKEmployeePensionFund;

            public vwPortalEmployeePensionFundDataTable() {
                this.TableName = "vwPortalEmployeePensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeePensionFundColumn { get { return this.columnlngPKEmployeePensionFund; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalEmployeePensionFundRow this[int index] { get { return ((vwPortalEmployeePensionFundRow)(this.Rows[index])); } }

            public void AddvwPortalEmployeePensionFundRow(vwPortalEmployeePensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalEmployeePensionFundDataTable cln = ((vwPortalEmployeePensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalEmployeePensionFundDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeePensionFund = base.Columns["lngPKEmployeePensionFund"];
            }

            private void InitClass() {
                this.columnlngPKEmployeePensionFund = new global::System.Data.DataColumn("lngPKEmployeePensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeePensionFund);
            }

            public vwPortalEmployeePensionFundRow NewvwPortalEmployeePensionFundRow() { return ((vwPortalEmployeePensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalEmployeePensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalEmployeePensionFundRow); }
        }

        public partial class vwPortalEmployeePensionFundRow : global::System.Data.DataRow {
            private vwPortalEmployeePensionFundDataTable tablevwPortalEmployeePensionFund;

            internal vwPortalEmployeePensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalEmployeePensionFund = ((vwPortalEmployeePensionFundDataTable)(this.Table)); }

            public int lngPKEmployeePensionFund {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployeePensionFund.lngPKEmployeePensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeePensionFund' in table 'vwPortalEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployeePensionFund.lngPKEmployeePensionFundColumn] = value; }
            }
        }
    }
}
