// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAccountLoginForPortal : global::System.Data.DataSet {
        private spxSelectAccountLoginForPortalDataTable tablespxSelectAccountLoginForPortal;

        public dstxAccountLoginForPortal() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectAccountLoginForPortalDataTable spxSelectAccountLoginForPortal { get { return this.tablespxSelectAccountLoginForPortal; } }

        public override global::System.Data.DataSet Clone() {
            dstxAccountLoginForPortal cln = ((dstxAccountLoginForPortal)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectAccountLoginForPortal = ((spxSelectAccountLoginForPortalDataTable)(base.Tables["spxSelectAccountLoginForPortal"]));
            if ((this.tablespxSelectAccountLoginForPortal != null)) {
                this.tablespxSelectAccountLoginForPortal.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAccountLoginForPortal";
            this.tablespxSelectAccountLoginForPortal = new spxSelectAccountLoginForPortalDataTable();
            base.Tables.Add(this.tablespxSelectAccountLoginForPortal);
        }

        public partial class spxSelectAccountLoginForPortalDataTable : global::System.Data.TypedTableBase<spxSelectAccountLoginForPortalRow> {
            private global::System.Data.DataColumn columnstrUsername;
            private global::System.Data.DataColumn columnstrPassword;

            public spxSelectAccountLoginForPortalDataTable() {
                this.TableName = "spxSelectAccountLoginForPortal";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strUsernameColumn { get { return this.columnstrUsername; } }
            public global::System.Data.DataColumn strPasswordColumn { get { return this.columnstrPassword; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectAccountLoginForPortalRow this[int index] { get { return ((spxSelectAccountLoginForPortalRow)(this.Rows[index])); } }

            public void AddspxSelectAccountLoginForPortalRow(spxSelectAccountLoginForPortalRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectAccountLoginForPortalDataTable cln = ((spxSelectAccountLoginForPortalDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectAccountLoginForPortalDataTable(); }

            internal void InitVars() {
                this.columnstrUsername = base.Columns["strUsername"];
                this.columnstrPassword = base.Columns["strPassword"];
            }

            private void InitClass() {
                this.columnstrUsername = new global::System.Data.DataColumn("strUsername", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUsername);
                this.columnstrPassword = new global::System.Data.DataColumn("strPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassword);
            }

            public spxSelectAccountLoginForPortalRow NewspxSelectAccountLoginForPortalRow() { return ((spxSelectAccountLoginForPortalRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectAccountLoginForPortalRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectAccountLoginForPortalRow); }
        }

        public partial class spxSelectAccountLoginForPortalRow : global::System.Data.DataRow {
            private spxSelectAccountLoginForPortalDataTable tablespxSelectAccountLoginForPortal;

            internal spxSelectAccountLoginForPortalRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectAccountLoginForPortal = ((spxSelectAccountLoginForPortalDataTable)(this.Table)); }

            public string strUsername {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountLoginForPortal.strUsernameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUsername' in table 'spxSelectAccountLoginForPortal' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountLoginForPortal.strUsernameColumn] = value; }
            }

            public string strPassword {
                get {
                    try { return ((string)(this[this.tablespxSelectAccountLoginForPortal.strPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassword' in table 'spxSelectAccountLoginForPortal' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAccountLoginForPortal.strPasswordColumn] = value; }
            }
        }
    }
}
