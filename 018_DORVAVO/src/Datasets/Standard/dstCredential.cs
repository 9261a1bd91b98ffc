// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCredential : global::System.Data.DataSet {
        private tblCredentialDataTable tabletblCredential;

        public dstCredential() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCredentialDataTable tblCredential { get { return this.tabletblCredential; } }

        public override global::System.Data.DataSet Clone() {
            dstCredential cln = ((dstCredential)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCredential = ((tblCredentialDataTable)(base.Tables["tblCredential"]));
            if ((this.tabletblCredential != null)) {
                this.tabletblCredential.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCredential";
            this.tabletblCredential = new tblCredentialDataTable();
            base.Tables.Add(this.tabletblCredential);
        }

        public partial class tblCredentialDataTable : global::System.Data.TypedTableBase<tblCredentialRow> {
            private global::System.Data.DataColumn columnlngPKCredential;
            private global::System.Data.DataColumn columnstrUsername;
            private global::System.Data.DataColumn columnstrPassword;

            public tblCredentialDataTable() {
                this.TableName = "tblCredential";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCredentialColumn { get { return this.columnlngPKCredential; } }
            public global::System.Data.DataColumn strUsernameColumn { get { return this.columnstrUsername; } }
            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCredentialRow this[int index] { get { return ((tblCredentialRow)(this.Rows[index])); } }

            public void AddtblCredentialRow(tblCredentialRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCredentialDataTable cln = ((tblCredentialDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCredentialDataTable(); }

            internal void InitVars() {
                this.columnlngPKCredential = base.Columns["lngPKCredential"];
                this.columnstrUsername = base.Columns["strUsername"];
                this.columnstrPassword = base.Columns["strPassword"];
            }

            private void InitClass() {
                this.columnlngPKCredential = new global::System.Data.DataColumn("lngPKCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCredential);
                this.columnstrUsername = new global::System.Data.DataColumn("strUsername", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUsername);
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
            }

            public tblCredentialRow NewtblCredentialRow() { return ((tblCredentialRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCredentialRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCredentialRow); }
        }

        public partial class tblCredentialRow : global::System.Data.DataRow {
            private tblCredentialDataTable tabletblCredential;

            internal tblCredentialRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCredential = ((tblCredentialDataTable)(this.Table)); }

            public int lngPKCredential {
                get {
                    try { return ((int)(this[this.tabletblCredential.lngPKCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCredential' in table 'tblCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCredential.lngPKCredentialColumn] = value; }
            }

            public string strUsername {
                get {
                    try { return ((string)(this[this.tabletblCredential.strUsernameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUsername' in table 'tblCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCredential.strUsernameColumn] = value; }
            }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tabletblCredential.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'tblCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCredential.strPasswordColumn] = value; }
            }
        }
    }
}
