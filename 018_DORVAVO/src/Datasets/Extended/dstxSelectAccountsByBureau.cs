// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectAccountsByBureau : global::System.Data.DataSet {
        private spxSelectAccountsByBureauDataTable tablespxSelectAccountsByBureau;

        public dstxSelectAccountsByBureau() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectAccountsByBureauDataTable spxSelectAccountsByBureau { get { return this.tablespxSelectAccountsByBureau; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectAccountsByBureau cln = ((dstxSelectAccountsByBureau)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectAccountsByBureau = ((spxSelectAccountsByBureauDataTable)(base.Tables["spxSelectAccountsByBureau"]));
            if ((this.tablespxSelectAccountsByBureau != null)) {
                this.tablespxSelectAccountsByBureau.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectAccountsByBureau";
            this.tablespxSelectAccountsByBureau = new spxSelectAccountsByBureauDataTable();
            base.Tables.Add(this.tablespxSelectAccountsByBureau);
        }

        public partial class spxSelectAccountsByBureauDataTable : global::System.Data.TypedTableBase<spxSelectAccountsByBureauRow> {
            private global::System.Data.DataColumn columnstrPassword;
            private global::System.Data.DataColumn columnstrUsername;
            private global::System.Data.DataColumn columnlngenmAccountType;

            public spxSelectAccountsByBureauDataTable() {
                this.TableName = "spxSelectAccountsByBureau";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }
            public global::System.Data.DataColumn strUsernameColumn { get { return this.columnstrUsername; } }
            public global::System.Data.DataColumn lngenmAccountTypeColumn { get { return this.columnlngenmAccountType; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectAccountsByBureauRow this[int index] { get { return ((spxSelectAccountsByBureauRow)(this.Rows[index])); } }

            public void AddspxSelectAccountsByBureauRow(spxSelectAccountsByBureauRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectAccountsByBureauDataTable cln = ((spxSelectAccountsByBureauDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectAccountsByBureauDataTable(); }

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

            public spxSelectAccountsByBureauRow NewspxSelectAccountsByBureauRow() { return ((spxSelectAccountsByBureauRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectAccountsByBureauRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectAccountsByBureauRow); }
        }

        public partial class spxSelectAccountsByBureauRow : global::System.Data.DataRow {
            private spxSelectAccountsByBureauDataTable tablespxSelectAccountsByBureau;

            internal spxSelectAccountsByBureauRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectAccountsByBureau = ((spxSelectAccountsByBureauDataTable)(this.Table)); }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountsByBureau.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'spxSelectAccountsByBureau' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByBureau.strPasswordColumn] = value; }
            }

            public string strUsername {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountsByBureau.strUsernameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUsername' in table 'spxSelectAccountsByBureau' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByBureau.strUsernameColumn] = value; }
            }

            public int lngenmAccountType {
                get {
                    try { return ((int)(this[this.tablespxSelectAccountsByBureau.lngenmAccountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAccountType' in table 'spxSelectAccountsByBureau' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountsByBureau.lngenmAccountTypeColumn] = value; }
            }
        }
    }
}
