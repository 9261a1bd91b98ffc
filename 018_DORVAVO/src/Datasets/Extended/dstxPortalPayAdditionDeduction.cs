// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPayAdditionDeduction : global::System.Data.DataSet {
        private vwPortalPayAdditionDeductionDataTable tablevwPortalPayAdditionDeduction;

        public dstxPortalPayAdditionDeduction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayAdditionDeductionDataTable vwPortalPayAdditionDeduction { get { return this.tablevwPortalPayAdditionDeduction; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPayAdditionDeduction cln = ((dstxPortalPayAdditionDeduction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPayAdditionDeduction = ((vwPortalPayAdditionDeductionDataTable)(base.Tables["vwPortalPayAdditionDeduction"]));
            if ((this.tablevwPortalPayAdditionDeduction != null)) {
                this.tablevwPortalPayAdditionDeduction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPayAdditionDeduction";
            this.tablevwPortalPayAdditionDeduction = new vwPortalPayAdditionDeductionDataTable();
            base.Tables.Add(this.tablevwPortalPayAdditionDeduction);
        }

        public partial class vwPortalPayAdditionDeductionDataTable : global::System.Data.TypedTableBase<vwPortalPayAdditionDeductionRow> {
            private global::System.Data.DataColumn columnlngPKPayAdditionDeduction;

            public vwPortalPayAdditionDeductionDataTable() {
                this.TableName = "vwPortalPayAdditionDeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayAdditionDeductionColumn { get { return this.columnlngPKPayAdditionDeduction; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayAdditionDeductionRow this[int index] { get { return ((vwPortalPayAdditionDeductionRow)(this.Rows[index])); } }

            public void AddvwPortalPayAdditionDeductionRow(vwPortalPayAdditionDeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayAdditionDeductionDataTable cln = ((vwPortalPayAdditionDeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayAdditionDeductionDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayAdditionDeduction = base.Columns["lngPKPayAdditionDeduction"];
            }

            private void InitClass() {
                this.columnlngPKPayAdditionDeduction = new global::System.Data.DataColumn("lngPKPayAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayAdditionDeduction);
            }

            public vwPortalPayAdditionDeductionRow NewvwPortalPayAdditionDeductionRow() { return ((vwPortalPayAdditionDeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayAdditionDeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayAdditionDeductionRow); }
        }

        public partial class vwPortalPayAdditionDeductionRow : global::System.Data.DataRow {
            private vwPortalPayAdditionDeductionDataTable tablevwPortalPayAdditionDeduction;

            internal vwPortalPayAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPayAdditionDeduction = ((vwPortalPayAdditionDeductionDataTable)(this.Table)); }

            public int lngPKPayAdditionDeduction {
                get {
                    try { return ((int)(this[this.tablevwPortalPayAdditionDeduction.lngPKPayAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayAdditionDeduction' in table 'vwPortalPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayAdditionDeduction.lngPKPayAdditionDeductionColumn] = value; }
            }
        }
    }
}
