// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDivisionKeyFields : global::System.Data.DataSet {
        private vwDivisionKeyFieldsDataTable tablevwDivisionKeyFields;

        public dstDivisionKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwDivisionKeyFieldsDataTable vwDivisionKeyFields { get { return this.tablevwDivisionKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstDivisionKeyFields cln = ((dstDivisionKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwDivisionKeyFields = ((vwDivisionKeyFieldsDataTable)(base.Tables["vwDivisionKeyFields"]));
            if ((this.tablevwDivisionKeyFields != null)) {
                this.tablevwDivisionKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDivisionKeyFields";
            this.tablevwDivisionKeyFields = new vwDivisionKeyFieldsDataTable();
            base.Tables.Add(this.tablevwDivisionKeyFields);
        }

        public partial class vwDivisionKeyFieldsDataTable : global::System.Data.TypedTableBase<vwDivisionKeyFieldsRow> {

            public vwDivisionKeyFieldsDataTable() {
                this.TableName = "vwDivisionKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwDivisionKeyFieldsRow this[int index] { get { return ((vwDivisionKeyFieldsRow)(this.Rows[index])); } }

            public void AddvwDivisionKeyFieldsRow(vwDivisionKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwDivisionKeyFieldsDataTable cln = ((vwDivisionKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwDivisionKeyFieldsDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwDivisionKeyFieldsRow NewvwDivisionKeyFieldsRow() { return ((vwDivisionKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwDivisionKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwDivisionKeyFieldsRow); }
        }

        public partial class vwDivisionKeyFieldsRow : global::System.Data.DataRow {
            private vwDivisionKeyFieldsDataTable tablevwDivisionKeyFields;

            internal vwDivisionKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwDivisionKeyFields = ((vwDivisionKeyFieldsDataTable)(this.Table)); }
        }
    }
}
