// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportMessageLink : global::System.Data.DataSet {
        private tblReportMessageLinkDataTable tabletblReportMessageLink;

        public dstReportMessageLink() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportMessageLinkDataTable tblReportMessageLink { get { return this.tabletblReportMessageLink; } }

        public override global::System.Data.DataSet Clone() {
            dstReportMessageLink cln = ((dstReportMessageLink)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportMessageLink = ((tblReportMessageLinkDataTable)(base.Tables["tblReportMessageLink"]));
            if ((this.tabletblReportMessageLink != null)) {
                this.tabletblReportMessageLink.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportMessageLink";
            this.tabletblReportMessageLink = new tblReportMessageLinkDataTable();
            base.Tables.Add(this.tabletblReportMessageLink);
        }

        public partial class tblReportMessageLinkDataTable : global::System.Data.TypedTableBase<tblReportMessageLinkRow> {
            private global::System.Data.DataColumn columnlngPKReportMessageLink;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnstrMessage;

            public tblReportMessageLinkDataTable() {
                this.TableName = "tblReportMessageLink";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportMessageLinkColumn { get { return this.columnlngPKReportMessageLink; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn strMessageColumn { get { return this.columnstrMessage; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportMessageLinkRow this[int index] { get { return ((tblReportMessageLinkRow)(this.Rows[index])); } }

            public void AddtblReportMessageLinkRow(tblReportMessageLinkRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportMessageLinkDataTable cln = ((tblReportMessageLinkDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportMessageLinkDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportMessageLink = base.Columns["lngPKReportMessageLink"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnstrMessage = base.Columns["strMessage"];
            }

            private void InitClass() {
                this.columnlngPKReportMessageLink = new global::System.Data.DataColumn("lngPKReportMessageLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportMessageLink);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnstrMessage = new global::System.Data.DataColumn("strMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMessage);
            }

            public tblReportMessageLinkRow NewtblReportMessageLinkRow() { return ((tblReportMessageLinkRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportMessageLinkRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportMessageLinkRow); }
        }

        public partial class tblReportMessageLinkRow : global::System.Data.DataRow {
            private tblReportMessageLinkDataTable tabletblReportMessageLink;

            internal tblReportMessageLinkRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportMessageLink = ((tblReportMessageLinkDataTable)(this.Table)); }

            public int lngPKReportMessageLink {
                get {
                    try { return ((int)(this[this.tabletblReportMessageLink.lngPKReportMessageLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportMessageLink' in table 'tblReportMessageLink' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessageLink.lngPKReportMessageLinkColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblReportMessageLink.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblReportMessageLink' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessageLink.lngFKCompanyColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblReportMessageLink.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblReportMessageLink' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessageLink.lngFKEmployeeColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblReportMessageLink.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblReportMessageLink' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessageLink.lngFKUserColumn] = value; }
            }

            public string strMessage {
                get {
                    try { return ((string)(this[this.tabletblReportMessageLink.strMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMessage' in table 'tblReportMessageLink' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessageLink.strMessageColumn] = value; }
            }
        }
    }
}
