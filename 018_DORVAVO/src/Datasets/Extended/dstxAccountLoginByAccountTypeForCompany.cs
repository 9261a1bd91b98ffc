// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAccountLoginByAccountTypeForCompany : global::System.Data.DataSet {
        private spxSelectAccountLoginByAccountTypeForCompanyDataTable tablespxSelectAccountLoginByAccountTypeForCompany;

        public dstxAccountLoginByAccountTypeForCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectAccountLoginByAccountTypeForCompanyDataTable spxSelectAccountLoginByAccountTypeForCompany { get { return this.tablespxSelectAccountLoginByAccountTypeForCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxAccountLoginByAccountTypeForCompany cln = ((dstxAccountLoginByAccountTypeForCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectAccountLoginByAccountTypeForCompany = ((spxSelectAccountLoginByAccountTypeForCompanyDataTable)(base.Tables["spxSelectAccountLoginByAccountTypeForCompany"]));
            if ((this.tablespxSelectAccountLoginByAccountTypeForCompany != null)) {
                this.tablespxSelectAccountLoginByAccountTypeForCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAccountLoginByAccountTypeForCompany";
            this.tablespxSelectAccountLoginByAccountTypeForCompany = new spxSelectAccountLoginByAccountTypeForCompanyDataTable();
            base.Tables.Add(this.tablespxSelectAccountLoginByAccountTypeForCompany);
        }

        public partial class spxSelectAccountLoginByAccountTypeForCompanyDataTable : global::System.Data.TypedTableBase<spxSelectAccountLoginByAccountTypeForCompanyRow> {
            private global::System.Data.DataColumn columnstrIdentifier;
            private global::System.Data.DataColumn columnstrUsername;
            private global::System.Data.DataColumn columnstrPassword;

            public spxSelectAccountLoginByAccountTypeForCompanyDataTable() {
                this.TableName = "spxSelectAccountLoginByAccountTypeForCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strIdentifierColumn { get { return this.columnstrIdentifier; } }
            public global::System.Data.DataColumn strUsernameColumn { get { return this.columnstrUsername; } }
            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectAccountLoginByAccountTypeForCompanyRow this[int index] { get { return ((spxSelectAccountLoginByAccountTypeForCompanyRow)(this.Rows[index])); } }

            public void AddspxSelectAccountLoginByAccountTypeForCompanyRow(spxSelectAccountLoginByAccountTypeForCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectAccountLoginByAccountTypeForCompanyDataTable cln = ((spxSelectAccountLoginByAccountTypeForCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectAccountLoginByAccountTypeForCompanyDataTable(); }

            internal void InitVars() {
                this.columnstrIdentifier = base.Columns["strIdentifier"];
                this.columnstrUsername = base.Columns["strUsername"];
                this.columnstrPassword = base.Columns["strPassword"];
            }

            private void InitClass() {
                this.columnstrIdentifier = new global::System.Data.DataColumn("strIdentifier", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIdentifier);
                this.columnstrUsername = new global::System.Data.DataColumn("strUsername", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUsername);
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
            }

            public spxSelectAccountLoginByAccountTypeForCompanyRow NewspxSelectAccountLoginByAccountTypeForCompanyRow() { return ((spxSelectAccountLoginByAccountTypeForCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectAccountLoginByAccountTypeForCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectAccountLoginByAccountTypeForCompanyRow); }
        }

        public partial class spxSelectAccountLoginByAccountTypeForCompanyRow : global::System.Data.DataRow {
            private spxSelectAccountLoginByAccountTypeForCompanyDataTable tablespxSelectAccountLoginByAccountTypeForCompany;

            internal spxSelectAccountLoginByAccountTypeForCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectAccountLoginByAccountTypeForCompany = ((spxSelectAccountLoginByAccountTypeForCompanyDataTable)(this.Table)); }

            public string strIdentifier {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountLoginByAccountTypeForCompany.strIdentifierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIdentifier' in table 'spxSelectAccountLoginByAccountTypeForCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountLoginByAccountTypeForCompany.strIdentifierColumn] = value; }
            }

            public string strUsername {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountLoginByAccountTypeForCompany.strUsernameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUsername' in table 'spxSelectAccountLoginByAccountTypeForCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountLoginByAccountTypeForCompany.strUsernameColumn] = value; }
            }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountLoginByAccountTypeForCompany.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'spxSelectAccountLoginByAccountTypeForCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountLoginByAccountTypeForCompany.strPasswordColumn] = value; }
            }
        }
    }
}
