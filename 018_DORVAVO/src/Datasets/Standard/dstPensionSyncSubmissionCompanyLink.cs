// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionSyncSubmissionCompanyLink : global::System.Data.DataSet {
        private tblPensionSyncSubmissionCompanyLinkDataTable tabletblPensionSyncSubmissionCompanyLink;

        public dstPensionSyncSubmissionCompanyLink() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionSyncSubmissionCompanyLinkDataTable tblPensionSyncSubmissionCompanyLink { get { return this.tabletblPensionSyncSubmissionCompanyLink; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionSyncSubmissionCompanyLink cln = ((dstPensionSyncSubmissionCompanyLink)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionSyncSubmissionCompanyLink = ((tblPensionSyncSubmissionCompanyLinkDataTable)(base.Tables["tblPensionSyncSubmissionCompanyLink"]));
            if ((this.tabletblPensionSyncSubmissionCompanyLink != null)) {
                this.tabletblPensionSyncSubmissionCompanyLink.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionSyncSubmissionCompanyLink";
            this.tabletblPensionSyncSubmissionCompanyLink = new tblPensionSyncSubmissionCompanyLinkDataTable();
            base.Tables.Add(this.tabletblPensionSyncSubmissionCompanyLink);
        }

        public partial class tblPensionSyncSubmissionCompanyLinkDataTable : global::System.Data.TypedTableBase<tblPensionSyncSubmissionCompanyLinkRow> {
            private global::System.Data.DataColumn columnlngPKPensionSyncSubmissionCompanyLink;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKPensionSyncTransaction;

            public tblPensionSyncSubmissionCompanyLinkDataTable() {
                this.TableName = "tblPensionSyncSubmissionCompanyLink";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionSyncSubmissionCompanyLinkColumn { get { return this.columnlngPKPensionSyncSubmissionCompanyLink; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKPensionSyncTransactionColumn { get { return this.columnlngFKPensionSyncTransaction; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionSyncSubmissionCompanyLinkRow this[int index] { get { return ((tblPensionSyncSubmissionCompanyLinkRow)(this.Rows[index])); } }

            public void AddtblPensionSyncSubmissionCompanyLinkRow(tblPensionSyncSubmissionCompanyLinkRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionSyncSubmissionCompanyLinkDataTable cln = ((tblPensionSyncSubmissionCompanyLinkDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionSyncSubmissionCompanyLinkDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionSyncSubmissionCompanyLink = base.Columns["lngPKPensionSyncSubmissionCompanyLink"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKPensionSyncTransaction = base.Columns["lngFKPensionSyncTransaction"];
            }

            private void InitClass() {
                this.columnlngPKPensionSyncSubmissionCompanyLink = new global::System.Data.DataColumn("lngPKPensionSyncSubmissionCompanyLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionSyncSubmissionCompanyLink);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKPensionSyncTransaction = new global::System.Data.DataColumn("lngFKPensionSyncTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionSyncTransaction);
            }

            public tblPensionSyncSubmissionCompanyLinkRow NewtblPensionSyncSubmissionCompanyLinkRow() { return ((tblPensionSyncSubmissionCompanyLinkRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionSyncSubmissionCompanyLinkRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionSyncSubmissionCompanyLinkRow); }
        }

        public partial class tblPensionSyncSubmissionCompanyLinkRow : global::System.Data.DataRow {
            private tblPensionSyncSubmissionCompanyLinkDataTable tabletblPensionSyncSubmissionCompanyLink;

            internal tblPensionSyncSubmissionCompanyLinkRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionSyncSubmissionCompanyLink = ((tblPensionSyncSubmissionCompanyLinkDataTable)(this.Table)); }

            public int lngPKPensionSyncSubmissionCompanyLink {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionSyncSubmissionCompanyLink' in table 'tblPensionSyncSubmissionCompanyLink' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLinkColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncSubmissionCompanyLink.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblPensionSyncSubmissionCompanyLink' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncSubmissionCompanyLink.lngFKCompanyColumn] = value; }
            }

            public int lngFKPensionSyncTransaction {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncSubmissionCompanyLink.lngFKPensionSyncTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionSyncTransaction' in table 'tblPensionSyncSubmissionCompanyLink' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncSubmissionCompanyLink.lngFKPensionSyncTransactionColumn] = value; }
            }
        }
    }
}
