// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAccount : global::System.Data.DataSet {
        private tblAccountDataTable tabletblAccount;

        public dstAccount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAccountDataTable tblAccount { get { return this.tabletblAccount; } }

        public override global::System.Data.DataSet Clone() {
            dstAccount cln = ((dstAccount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAccount = ((tblAccountDataTable)(base.Tables["tblAccount"]));
            if ((this.tabletblAccount != null)) {
                this.tabletblAccount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAccount";
            this.tabletblAccount = new tblAccountDataTable();
            base.Tables.Add(this.tabletblAccount);
        }

        public partial class tblAccountDataTable : global::System.Data.TypedTableBase<tblAccountRow> {
            private global::System.Data.DataColumn columnlngPKAccount;
            private global::System.Data.DataColumn columnlngFKCredential;
            private global::System.Data.DataColumn columnlngenmAccountType;
            private global::System.Data.DataColumn columnstrIdentifier;

            public tblAccountDataTable() {
                this.TableName = "tblAccount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAccountColumn { get { return this.columnlngPKAccount; } }
            public global::System.Data.DataColumn lngFKCredentialColumn { get { return this.columnlngFKCredential; } }
            public global::System.Data.DataColumn lngenmAccountTypeColumn { get { return this.columnlngenmAccountType; } }
            public global::System.Data.DataColumn strIdentifierColumn { get { return this.columnstrIdentifier; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAccountRow this[int index] { get { return ((tblAccountRow)(this.Rows[index])); } }

            public void AddtblAccountRow(tblAccountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAccountDataTable cln = ((tblAccountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAccountDataTable(); }

            internal void InitVars() {
                this.columnlngPKAccount = base.Columns["lngPKAccount"];
                this.columnlngFKCredential = base.Columns["lngFKCredential"];
                this.columnlngenmAccountType = base.Columns["lngenmAccountType"];
                this.columnstrIdentifier = base.Columns["strIdentifier"];
            }

            private void InitClass() {
                this.columnlngPKAccount = new global::System.Data.DataColumn("lngPKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAccount);
                this.columnlngFKCredential = new global::System.Data.DataColumn("lngFKCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCredential);
                this.columnlngenmAccountType = new global::System.Data.DataColumn("lngenmAccountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAccountType);
                this.columnstrIdentifier = new global::System.Data.DataColumn("strIdentifier", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIdentifier);
            }

            public tblAccountRow NewtblAccountRow() { return ((tblAccountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAccountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAccountRow); }
        }

        public partial class tblAccountRow : global::System.Data.DataRow {
            private tblAccountDataTable tabletblAccount;

            internal tblAccountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAccount = ((tblAccountDataTable)(this.Table)); }

            public int lngPKAccount {
                get {
                    try { return ((int)(this[this.tabletblAccount.lngPKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAccount' in table 'tblAccount' is DBNull.", e); }
                }
                set { this[this.tabletblAccount.lngPKAccountColumn] = value; }
            }

            public int lngFKCredential {
                get {
                    try { return ((int)(this[this.tabletblAccount.lngFKCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCredential' in table 'tblAccount' is DBNull.", e); }
                }
                set { this[this.tabletblAccount.lngFKCredentialColumn] = value; }
            }

            public int lngenmAccountType {
                get {
                    try { return ((int)(this[this.tabletblAccount.lngenmAccountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAccountType' in table 'tblAccount' is DBNull.", e); }
                }
                set { this[this.tabletblAccount.lngenmAccountTypeColumn] = value; }
            }

            public string strIdentifier {
                get {
                    try { return ((string)(this[this.tabletblAccount.strIdentifierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIdentifier' in table 'tblAccount' is DBNull.", e); }
                }
                set { this[this.tabletblAccount.strIdentifierColumn] = value; }
            }
        }
    }
}
