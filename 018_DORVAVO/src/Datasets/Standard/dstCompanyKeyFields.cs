// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyKeyFields : global::System.Data.DataSet {
        private vwCompanyKeyFieldsDataTable tablevwCompanyKeyFields;

        public dstCompanyKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyKeyFieldsDataTable vwCompanyKeyFields { get { return this.tablevwCompanyKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyKeyFields cln = ((dstCompanyKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyKeyFields = ((vwCompanyKeyFieldsDataTable)(base.Tables["vwCompanyKeyFields"]));
            if ((this.tablevwCompanyKeyFields != null)) {
                this.tablevwCompanyKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyKeyFields";
            this.tablevwCompanyKeyFields = new vwCompanyKeyFieldsDataTable();
            base.Tables.Add(this.tablevwCompanyKeyFields);
        }

        public partial class vwCompanyKeyFieldsDataTable : global::System.Data.TypedTableBase<vwCompanyKeyFieldsRow> {
            private global::System.Data.DataColumn columnblnClosed;
            private global::System.Data.DataColumn columnlngFKSection;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrCompanyName;

            public vwCompanyKeyFieldsDataTable() {
                this.TableName = "vwCompanyKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn blnClosedColumn { get { return this.columnblnClosed; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }

            public int Count { get { return this.Rows.Count; } }

            public vwCompanyKeyFieldsRow this[int index] { get { return ((vwCompanyKeyFieldsRow)(this.Rows[index])); } }

            public void AddvwCompanyKeyFieldsRow(vwCompanyKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyKeyFieldsDataTable cln = ((vwCompanyKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyKeyFieldsDataTable(); }

            internal void InitVars() {
                this.columnblnClosed = base.Columns["blnClosed"];
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
            }

            private void InitClass() {
                this.columnblnClosed = new global::System.Data.DataColumn("blnClosed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnClosed);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
            }

            public vwCompanyKeyFieldsRow NewvwCompanyKeyFieldsRow() { return ((vwCompanyKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyKeyFieldsRow); }
        }

        public partial class vwCompanyKeyFieldsRow : global::System.Data.DataRow {
            private vwCompanyKeyFieldsDataTable tablevwCompanyKeyFields;

            internal vwCompanyKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyKeyFields = ((vwCompanyKeyFieldsDataTable)(this.Table)); }

            public bool blnClosed {
                get {
                    try { return ((bool)(this[this.tablevwCompanyKeyFields.blnClosedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnClosed' in table 'vwCompanyKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyKeyFields.blnClosedColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwCompanyKeyFields.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwCompanyKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyKeyFields.lngFKSectionColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwCompanyKeyFields.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwCompanyKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyKeyFields.lngPKCompanyColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tablevwCompanyKeyFields.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'vwCompanyKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyKeyFields.strClientNumberColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwCompanyKeyFields.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwCompanyKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyKeyFields.strCompanyNameColumn] = value; }
            }
        }
    }
}
