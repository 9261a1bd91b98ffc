// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNestSubmissionPayLink : global::System.Data.DataSet {
        private tblNestSubmissionPayLinkDataTable tabletblNestSubmissionPayLink;

        public dstNestSubmissionPayLink() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNestSubmissionPayLinkDataTable tblNestSubmissionPayLink { get { return this.tabletblNestSubmissionPayLink; } }

        public override global::System.Data.DataSet Clone() {
            dstNestSubmissionPayLink cln = ((dstNestSubmissionPayLink)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNestSubmissionPayLink = ((tblNestSubmissionPayLinkDataTable)(base.Tables["tblNestSubmissionPayLink"]));
            if ((this.tabletblNestSubmissionPayLink != null)) {
                this.tabletblNestSubmissionPayLink.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNestSubmissionPayLink";
            this.tabletblNestSubmissionPayLink = new tblNestSubmissionPayLinkDataTable();
            base.Tables.Add(this.tabletblNestSubmissionPayLink);
        }

        public partial class tblNestSubmissionPayLinkDataTable : global::System.Data.TypedTableBase<tblNestSubmissionPayLinkRow> {
            private global::System.Data.DataColumn columnlngPKNestSubmissionPayLink;
            private global::System.Data.DataColumn columnlngFKNestTransaction;
            private global::System.Data.DataColumn columnlngFKPay;

            public tblNestSubmissionPayLinkDataTable() {
                this.TableName = "tblNestSubmissionPayLink";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNestSubmissionPayLinkColumn { get { return this.columnlngPKNestSubmissionPayLink; } }
            public global::System.Data.DataColumn lngFKNestTransactionColumn { get { return this.columnlngFKNestTransaction; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNestSubmissionPayLinkRow this[int index] { get { return ((tblNestSubmissionPayLinkRow)(this.Rows[index])); } }

            public void AddtblNestSubmissionPayLinkRow(tblNestSubmissionPayLinkRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNestSubmissionPayLinkDataTable cln = ((tblNestSubmissionPayLinkDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNestSubmissionPayLinkDataTable(); }

            internal void InitVars() {
                this.columnlngPKNestSubmissionPayLink = base.Columns["lngPKNestSubmissionPayLink"];
                this.columnlngFKNestTransaction = base.Columns["lngFKNestTransaction"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
            }

            private void InitClass() {
                this.columnlngPKNestSubmissionPayLink = new global::System.Data.DataColumn("lngPKNestSubmissionPayLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNestSubmissionPayLink);
                this.columnlngFKNestTransaction = new global::System.Data.DataColumn("lngFKNestTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKNestTransaction);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
            }

            public tblNestSubmissionPayLinkRow NewtblNestSubmissionPayLinkRow() { return ((tblNestSubmissionPayLinkRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNestSubmissionPayLinkRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNestSubmissionPayLinkRow); }
        }

        public partial class tblNestSubmissionPayLinkRow : global::System.Data.DataRow {
            private tblNestSubmissionPayLinkDataTable tabletblNestSubmissionPayLink;

            internal tblNestSubmissionPayLinkRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNestSubmissionPayLink = ((tblNestSubmissionPayLinkDataTable)(this.Table)); }

            public int lngPKNestSubmissionPayLink {
                get {
                    try { return ((int)(this[this.tabletblNestSubmissionPayLink.lngPKNestSubmissionPayLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNestSubmissionPayLink' in table 'tblNestSubmissionPayLink' is DBNull.", e); }
                }
                set { this[this.tabletblNestSubmissionPayLink.lngPKNestSubmissionPayLinkColumn] = value; }
            }

            public int lngFKNestTransaction {
                get {
                    try { return ((int)(this[this.tabletblNestSubmissionPayLink.lngFKNestTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKNestTransaction' in table 'tblNestSubmissionPayLink' is DBNull.", e); }
                }
                set { this[this.tabletblNestSubmissionPayLink.lngFKNestTransactionColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblNestSubmissionPayLink.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblNestSubmissionPayLink' is DBNull.", e); }
                }
                set { this[this.tabletblNestSubmissionPayLink.lngFKPayColumn] = value; }
            }
        }
    }
}
