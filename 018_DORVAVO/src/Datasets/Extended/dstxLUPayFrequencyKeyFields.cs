// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxLUPayFrequencyKeyFields : global::System.Data.DataSet {
        private vwLUPayFrequencyKeyFieldsDataTable tablevwLUPayFrequencyKeyFields;

        public dstxLUPayFrequencyKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwLUPayFrequencyKeyFieldsDataTable vwLUPayFrequencyKeyFields { get { return this.tablevwLUPayFrequencyKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstxLUPayFrequencyKeyFields cln = ((dstxLUPayFrequencyKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwLUPayFrequencyKeyFields = ((vwLUPayFrequencyKeyFieldsDataTable)(base.Tables["vwLUPayFrequencyKeyFields"]));
            if ((this.tablevwLUPayFrequencyKeyFields != null)) {
                this.tablevwLUPayFrequencyKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxLUPayFrequencyKeyFields";
            this.tablevwLUPayFrequencyKeyFields = new vwLUPayFrequencyKeyFieldsDataTable();
            base.Tables.Add(this.tablevwLUPayFrequencyKeyFields);
        }

        public partial class vwLUPayFrequencyKeyFieldsDataTable : global::System.Data.TypedTableBase<vwLUPayFrequencyKeyFieldsRow> {
            private global::System.Data.DataColumn columnlngPKLUPayFrequency;

            public vwLUPayFrequencyKeyFieldsDataTable() {
                this.TableName = "vwLUPayFrequencyKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUPayFrequencyColumn { get { return this.columnlngPKLUPayFrequency; } }

            public int Count { get { return this.Rows.Count; } }

            public vwLUPayFrequencyKeyFieldsRow this[int index] { get { return ((vwLUPayFrequencyKeyFieldsRow)(this.Rows[index])); } }

            public void AddvwLUPayFrequencyKeyFieldsRow(vwLUPayFrequencyKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwLUPayFrequencyKeyFieldsDataTable cln = ((vwLUPayFrequencyKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwLUPayFrequencyKeyFieldsDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUPayFrequency = base.Columns["lngPKLUPayFrequency"];
            }

            private void InitClass() {
                this.columnlngPKLUPayFrequency = new global::System.Data.DataColumn("lngPKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayFrequency);
            }

            public vwLUPayFrequencyKeyFieldsRow NewvwLUPayFrequencyKeyFieldsRow() { return ((vwLUPayFrequencyKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwLUPayFrequencyKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwLUPayFrequencyKeyFieldsRow); }
        }

        public partial class vwLUPayFrequencyKeyFieldsRow : global::System.Data.DataRow {
            private vwLUPayFrequencyKeyFieldsDataTable tablevwLUPayFrequencyKeyFields;

            internal vwLUPayFrequencyKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwLUPayFrequencyKeyFields = ((vwLUPayFrequencyKeyFieldsDataTable)(this.Table)); }

            public int lngPKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablevwLUPayFrequencyKeyFields.lngPKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequency' in table 'vwLUPayFrequencyKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwLUPayFrequencyKeyFields.lngPKLUPayFrequencyColumn] = value; }
            }
        }
    }
}
