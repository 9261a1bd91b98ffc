// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxLUActivityTypeKeyFields : global::System.Data.DataSet {
        private vwLUActivityTypeKeyFieldsDataTable tablevwLUActivityTypeKeyFields;

        public dstxLUActivityTypeKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwLUActivityTypeKeyFieldsDataTable vwLUActivityTypeKeyFields { get { return this.tablevwLUActivityTypeKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstxLUActivityTypeKeyFields cln = ((dstxLUActivityTypeKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwLUActivityTypeKeyFields = ((vwLUActivityTypeKeyFieldsDataTable)(base.Tables["vwLUActivityTypeKeyFields"]));
            if ((this.tablevwLUActivityTypeKeyFields != null)) {
                this.tablevwLUActivityTypeKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxLUActivityTypeKeyFields";
            this.tablevwLUActivityTypeKeyFields = new vwLUActivityTypeKeyFieldsDataTable();
            base.Tables.Add(this.tablevwLUActivityTypeKeyFields);
        }

        public partial class vwLUActivityTypeKeyFieldsDataTable : global::System.Data.TypedTableBase<vwLUActivityTypeKeyFieldsRow> {

            public vwLUActivityTypeKeyFieldsDataTable() {
                this.TableName = "vwLUActivityTypeKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwLUActivityTypeKeyFieldsRow this[int index] { get { return ((vwLUActivityTypeKeyFieldsRow)(this.Rows[index])); } }

            public void AddvwLUActivityTypeKeyFieldsRow(vwLUActivityTypeKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwLUActivityTypeKeyFieldsDataTable cln = ((vwLUActivityTypeKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwLUActivityTypeKeyFieldsDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwLUActivityTypeKeyFieldsRow NewvwLUActivityTypeKeyFieldsRow() { return ((vwLUActivityTypeKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwLUActivityTypeKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwLUActivityTypeKeyFieldsRow); }
        }

        public partial class vwLUActivityTypeKeyFieldsRow : global::System.Data.DataRow {
            private vwLUActivityTypeKeyFieldsDataTable tablevwLUActivityTypeKeyFields;

            internal vwLUActivityTypeKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwLUActivityTypeKeyFields = ((vwLUActivityTypeKeyFieldsDataTable)(this.Table)); }
        }
    }
}
