// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyLink : global::System.Data.DataSet {
        private tblCompanyLinkDataTable tabletblCompanyLink;

        public dstCompanyLink() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyLinkDataTable tblCompanyLink { get { return this.tabletblCompanyLink; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyLink cln = ((dstCompanyLink)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyLink = ((tblCompanyLinkDataTable)(base.Tables["tblCompanyLink"]));
            if ((this.tabletblCompanyLink != null)) {
                this.tabletblCompanyLink.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyLink";
            this.tabletblCompanyLink = new tblCompanyLinkDataTable();
            base.Tables.Add(this.tabletblCompanyLink);
        }

        public partial class tblCompanyLinkDataTable : global::System.Data.TypedTableBase<tblCompanyLinkRow> {
            private global::System.Data.DataColumn columnlngPKCompanyLink;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKCompanyLinkedTo;

            public tblCompanyLinkDataTable() {
                this.TableName = "tblCompanyLink";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyLinkColumn { get { return this.columnlngPKCompanyLink; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKCompanyLinkedToColumn { get { return this.columnlngFKCompanyLinkedTo; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyLinkRow this[int index] { get { return ((tblCompanyLinkRow)(this.Rows[index])); } }

            public void AddtblCompanyLinkRow(tblCompanyLinkRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyLinkDataTable cln = ((tblCompanyLinkDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyLinkDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyLink = base.Columns["lngPKCompanyLink"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKCompanyLinkedTo = base.Columns["lngFKCompanyLinkedTo"];
            }

            private void InitClass() {
                this.columnlngPKCompanyLink = new global::System.Data.DataColumn("lngPKCompanyLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyLink);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKCompanyLinkedTo = new global::System.Data.DataColumn("lngFKCompanyLinkedTo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompanyLinkedTo);
            }

            public tblCompanyLinkRow NewtblCompanyLinkRow() { return ((tblCompanyLinkRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyLinkRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyLinkRow); }
        }

        public partial class tblCompanyLinkRow : global::System.Data.DataRow {
            private tblCompanyLinkDataTable tabletblCompanyLink;

            internal tblCompanyLinkRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyLink = ((tblCompanyLinkDataTable)(this.Table)); }

            public int lngPKCompanyLink {
                get {
                    try { return ((int)(this[this.tabletblCompanyLink.lngPKCompanyLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyLink' in table 'tblCompanyLink' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyLink.lngPKCompanyLinkColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyLink.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyLink' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyLink.lngFKCompanyColumn] = value; }
            }

            public int lngFKCompanyLinkedTo {
                get {
                    try { return ((int)(this[this.tabletblCompanyLink.lngFKCompanyLinkedToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompanyLinkedTo' in table 'tblCompanyLink' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyLink.lngFKCompanyLinkedToColumn] = value; }
            }
        }
    }
}
