// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectAccountsByDB : global::System.Data.DataSet {
        private spxSelectAccountsByDBDataTable tablespxSelectAccountsByDB;

        public dstxSelectAccountsByDB() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectAccountsByDBDataTable spxSelectAccountsByDB { get { return this.tablespxSelectAccountsByDB; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectAccountsByDB cln = ((dstxSelectAccountsByDB)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectAccountsByDB = ((spxSelectAccountsByDBDataTable)(base.Tables["spxSelectAccountsByDB"]));
            if ((this.tablespxSelectAccountsByDB != null)) {
                this.tablespxSelectAccountsByDB.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectAccountsByDB";
            this.tablespxSelectAccountsByDB = new spxSelectAccountsByDBDataTable();
            base.Tables.Add(this.tablespxSelectAccountsByDB);
        }

        public partial class spxSelectAccountsByDBDataTable : global::System.Data.TypedTableBase<spxSelectAccountsByDBRow> {
            private global::System.Data.DataColumn columnstrPassword;
            private global::System.Data.DataColumn columnstrUsername;
            private global::System.Data.DataColumn columnlngenmAccountType;

            public spxSelectAccountsByDBDataTable() {
                this.TableName = "spxSelectAccountsByDB";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }
            public global::System.Data.DataColumn strUsernameColumn { get { return this.columnstrUsername; } }
            public global::System.Data.DataColumn lngenmAccountTypeColumn { get { return this.columnlngenmAccountType; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectAccountsByDBRow this[int index] { get { return ((spxSelectAccountsByDBRow)(this.Rows[index])); } }

            public void AddspxSelectAccountsByDBRow(spxSelectAccountsByDBRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectAccountsByDBDataTable cln = ((spxSelectAccountsByDBDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectAccountsByDBDataTable(); }

            internal void InitVars() {
                this.columnstrPassword = base.Columns["strPassword"];
                this.columnstrUsername = base.Columns["strUsername"];
                this.columnlngenmAccountType = base.Columns["lngenmAccountType"];
            }

            private void InitClass() {
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
                this.columnstrUsername = new global::System.Data.DataColumn("strUsername", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUsername);
                this.columnlngenmAccountType = new global::System.Data.DataColumn("lngenmAccountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAccountType);
            }

            public spxSelectAccountsByDBRow NewspxSelectAccountsByDBRow() { return ((spxSelectAccountsByDBRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectAccountsByDBRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectAccountsByDBRow); }
        }

        public partial class spxSelectAccountsByDBRow : global::System.Data.DataRow {
            private spxSelectAccountsByDBDataTable tablespxSelectAccountsByDB;

            internal spxSelectAccountsByDBRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectAccountsByDB = ((spxSelectAccountsByDBDataTable)(this.Table)); }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountsByDB.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'spxSelectAccountsByDB' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByDB.strPasswordColumn] = value; }
            }

            public string strUsername {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountsByDB.strUsernameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUsername' in table 'spxSelectAccountsByDB' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByDB.strUsernameColumn] = value; }
            }

            public int lngenmAccountType {
                get {
                    try { return ((int)(this[this.tablespxSelectAccountsByDB.lngenmAccountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAccountType' in table 'spxSelectAccountsByDB' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByDB.lngenmAccountTypeColumn] = value; }
            }
        }
    }
}
