// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxUserKeyFields : global::System.Data.DataSet {
        private vwUserKeyFieldsDataTable tablevwUserKeyFields;

        public dstxUserKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwUserKeyFieldsDataTable vwUserKeyFields { get { return this.tablevwUserKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstxUserKeyFields cln = ((dstxUserKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwUserKeyFields = ((vwUserKeyFieldsDataTable)(base.Tables["vwUserKeyFields"]));
            if ((this.tablevwUserKeyFields != null)) {
                this.tablevwUserKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxUserKeyFields";
            this.tablevwUserKeyFields = new vwUserKeyFieldsDataTable();
            base.Tables.Add(this.tablevwUserKeyFields);
        }

        public partial class vwUserKeyFieldsDataTable : global::System.Data.TypedTableBase<vwUserKeyFieldsRow> {
            private global::System.Data.DataColumn columnlngPKUser;
            private global::System.Data.DataColumn columnstrDisplayName;
            private global::System.Data.DataColumn columnstrUserName;

            public vwUserKeyFieldsDataTable() {
                this.TableName = "vwUserKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKUserColumn { get { return this.columnlngPKUser; } }
            public global::System.Data.DataColumn strDisplayNameColumn { get { return this.columnstrDisplayName; } }
            public global::System.Data.DataColumn strUserNameColumn { get { return this.columnstrUserName; } }

            public int Count { get { return this.Rows.Count; } }

            public vwUserKeyFieldsRow this[int index] { get { return ((vwUserKeyFieldsRow)(this.Rows[index])); } }

            public void AddvwUserKeyFieldsRow(vwUserKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwUserKeyFieldsDataTable cln = ((vwUserKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwUserKeyFieldsDataTable(); }

            internal void InitVars() {
                this.columnlngPKUser = base.Columns["lngPKUser"];
                this.columnstrDisplayName = base.Columns["strDisplayName"];
                this.columnstrUserName = base.Columns["strUserName"];
            }

            private void InitClass() {
                this.columnlngPKUser = new global::System.Data.DataColumn("lngPKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUser);
                this.columnstrDisplayName = new global::System.Data.DataColumn("strDisplayName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDisplayName);
                this.columnstrUserName = new global::System.Data.DataColumn("strUserName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserName);
            }

            public vwUserKeyFieldsRow NewvwUserKeyFieldsRow() { return ((vwUserKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwUserKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwUserKeyFieldsRow); }
        }

        public partial class vwUserKeyFieldsRow : global::System.Data.DataRow {
            private vwUserKeyFieldsDataTable tablevwUserKeyFields;

            internal vwUserKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwUserKeyFields = ((vwUserKeyFieldsDataTable)(this.Table)); }

            public int lngPKUser {
                get {
                    try { return ((int)(this[this.tablevwUserKeyFields.lngPKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUser' in table 'vwUserKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwUserKeyFields.lngPKUserColumn] = value; }
            }

            public string strDisplayName {
                get {
                    try { return ((string)(this[this.tablevwUserKeyFields.strDisplayNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDisplayName' in table 'vwUserKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwUserKeyFields.strDisplayNameColumn] = value; }
            }

            public string strUserName {
                get {
                    try { return ((string)(this[this.tablevwUserKeyFields.strUserNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserName' in table 'vwUserKeyFields' is DBNull.", e); }
                }
                set { this[this.tablevwUserKeyFields.strUserNameColumn] = value; }
            }
        }
    }
}
