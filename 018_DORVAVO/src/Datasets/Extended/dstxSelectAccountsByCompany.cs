// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectAccountsByCompany : global::System.Data.DataSet {
        private spxSelectAccountsByCompanyDataTable tablespxSelectAccountsByCompany;

        public dstxSelectAccountsByCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectAccountsByCompanyDataTable spxSelectAccountsByCompany { get { return this.tablespxSelectAccountsByCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectAccountsByCompany cln = ((dstxSelectAccountsByCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectAccountsByCompany = ((spxSelectAccountsByCompanyDataTable)(base.Tables["spxSelectAccountsByCompany"]));
            if ((this.tablespxSelectAccountsByCompany != null)) {
                this.tablespxSelectAccountsByCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectAccountsByCompany";
            this.tablespxSelectAccountsByCompany = new spxSelectAccountsByCompanyDataTable();
            base.Tables.Add(this.tablespxSelectAccountsByCompany);
        }

        public partial class spxSelectAccountsByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectAccountsByCompanyRow> {
            private global::System.Data.DataColumn columnstrUsername;
            private global::System.Data.DataColumn columnstrPassword;
            private global::System.Data.DataColumn columnlngenmAccountType;

            public spxSelectAccountsByCompanyDataTable() {
                this.TableName = "spxSelectAccountsByCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strUsernameColumn { get { return this.columnstrUsername; } }
            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }
            public global::System.Data.DataColumn lngenmAccountTypeColumn { get { return this.columnlngenmAccountType; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectAccountsByCompanyRow this[int index] { get { return ((spxSelectAccountsByCompanyRow)(this.Rows[index])); } }

            public void AddspxSelectAccountsByCompanyRow(spxSelectAccountsByCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectAccountsByCompanyDataTable cln = ((spxSelectAccountsByCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectAccountsByCompanyDataTable(); }

            internal void InitVars() {
                this.columnstrUsername = base.Columns["strUsername"];
                this.columnstrPassword = base.Columns["strPassword"];
                this.columnlngenmAccountType = base.Columns["lngenmAccountType"];
            }

            private void InitClass() {
                this.columnstrUsername = new global::System.Data.DataColumn("strUsername", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUsername);
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
                this.columnlngenmAccountType = new global::System.Data.DataColumn("lngenmAccountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAccountType);
            }

            public spxSelectAccountsByCompanyRow NewspxSelectAccountsByCompanyRow() { return ((spxSelectAccountsByCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectAccountsByCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectAccountsByCompanyRow); }
        }

        public partial class spxSelectAccountsByCompanyRow : global::System.Data.DataRow {
            private spxSelectAccountsByCompanyDataTable tablespxSelectAccountsByCompany;

            internal spxSelectAccountsByCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectAccountsByCompany = ((spxSelectAccountsByCompanyDataTable)(this.Table)); }

            public string strUsername {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountsByCompany.strUsernameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUsername' in table 'spxSelectAccountsByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByCompany.strUsernameColumn] = value; }
            }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountsByCompany.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'spxSelectAccountsByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByCompany.strPasswordColumn] = value; }
            }

            public int lngenmAccountType {
                get {
                    try { return ((int)(this[this.tablespxSelectAccountsByCompany.lngenmAccountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAccountType' in table 'spxSelectAccountsByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByCompany.lngenmAccountTypeColumn] = value; }
            }
        }
    }
}
