// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSectionKeyFields : global::System.Data.DataSet {
        private vwSectionKeyFieldsDataTable tablevwSectionKeyFields;

        public dstxSectionKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwSectionKeyFieldsDataTable vwSectionKeyFields { get { return this.tablevwSectionKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstxSectionKeyFields cln = ((dstxSectionKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwSectionKeyFields = ((vwSectionKeyFieldsDataTable)(base.Tables["vwSectionKeyFields"]));
            if ((this.tablevwSectionKeyFields != null)) {
                this.tablevwSectionKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSectionKeyFields";
            this.tablevwSectionKeyFields = new vwSectionKeyFieldsDataTable();
            base.Tables.Add(this.tablevwSectionKeyFields);
        }

        public partial class vwSectionKeyFieldsDataTable : global::System.Data.TypedTableBase<vwSectionKeyFieldsRow> {
            private global::System.Data.DataColumn columnlngPKSection;
            private global::System.Data.DataColumn columnstrSection;

            public vwSectionKeyFieldsDataTable() {
                this.TableName = "vwSectionKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSectionColumn { get { return this.columnlngPKSection; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }

            public int Count { get { return this.Rows.Count; } }

            public vwSectionKeyFieldsRow this[int index] { get { return ((vwSectionKeyFieldsRow)(this.Rows[index])); } }

            public void AddvwSectionKeyFieldsRow(vwSectionKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwSectionKeyFieldsDataTable cln = ((vwSectionKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwSectionKeyFieldsDataTable(); }

            internal void InitVars() {
                this.columnlngPKSection = base.Columns["lngPKSection"];
                this.columnstrSection = base.Columns["strSection"];
            }

            private void InitClass() {
                this.columnlngPKSection = new global::System.Data.DataColumn("lngPKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSection);
                this.columnstrSection = new global::System.Data.DataColumn("strSection", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSection);
            }

            public vwSectionKeyFieldsRow NewvwSectionKeyFieldsRow() { return ((vwSectionKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwSectionKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwSectionKeyFieldsRow); }
        }

        public partial class vwSectionKeyFieldsRow : global::System.Data.DataRow {
            private vwSectionKeyFieldsDataTable tablevwSectionKeyFields;

            internal vwSectionKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwSectionKeyFields = ((vwSectionKeyFieldsDataTable)(this.Table)); }

            public int lngPKSection {
                get {
                    try { return ((int)(this[this.tablevwSectionKeyFields.lngPKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSection' in table 'vwSectionKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwSectionKeyFields.lngPKSectionColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tablevwSectionKeyFields.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'vwSectionKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwSectionKeyFields.strSectionColumn] = value; }
            }
        }
    }
}
