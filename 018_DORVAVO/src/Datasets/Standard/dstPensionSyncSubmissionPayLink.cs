// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionSyncSubmissionPayLink : global::System.Data.DataSet {
        private tblPensionSyncSubmissionPayLinkDataTable tabletblPensionSyncSubmissionPayLink;

        public dstPensionSyncSubmissionPayLink() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionSyncSubmissionPayLinkDataTable tblPensionSyncSubmissionPayLink { get { return this.tabletblPensionSyncSubmissionPayLink; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionSyncSubmissionPayLink cln = ((dstPensionSyncSubmissionPayLink)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionSyncSubmissionPayLink = ((tblPensionSyncSubmissionPayLinkDataTable)(base.Tables["tblPensionSyncSubmissionPayLink"]));
            if ((this.tabletblPensionSyncSubmissionPayLink != null)) {
                this.tabletblPensionSyncSubmissionPayLink.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionSyncSubmissionPayLink";
            this.tabletblPensionSyncSubmissionPayLink = new tblPensionSyncSubmissionPayLinkDataTable();
            base.Tables.Add(this.tabletblPensionSyncSubmissionPayLink);
        }

        public partial class tblPensionSyncSubmissionPayLinkDataTable : global::System.Data.TypedTableBase<tblPensionSyncSubmissionPayLinkRow> {
            private global::System.Data.DataColumn columnlngPKPensionSyncSubmissionPayLink;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngFKPensionSyncTransaction;

            public tblPensionSyncSubmissionPayLinkDataTable() {
                this.TableName = "tblPensionSyncSubmissionPayLink";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionSyncSubmissionPayLinkColumn { get { return this.columnlngPKPensionSyncSubmissionPayLink; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngFKPensionSyncTransactionColumn { get { return this.columnlngFKPensionSyncTransaction; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionSyncSubmissionPayLinkRow this[int index] { get { return ((tblPensionSyncSubmissionPayLinkRow)(this.Rows[index])); } }

            public void AddtblPensionSyncSubmissionPayLinkRow(tblPensionSyncSubmissionPayLinkRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionSyncSubmissionPayLinkDataTable cln = ((tblPensionSyncSubmissionPayLinkDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionSyncSubmissionPayLinkDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionSyncSubmissionPayLink = base.Columns["lngPKPensionSyncSubmissionPayLink"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngFKPensionSyncTransaction = base.Columns["lngFKPensionSyncTransaction"];
            }

            private void InitClass() {
                this.columnlngPKPensionSyncSubmissionPayLink = new global::System.Data.DataColumn("lngPKPensionSyncSubmissionPayLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionSyncSubmissionPayLink);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngFKPensionSyncTransaction = new global::System.Data.DataColumn("lngFKPensionSyncTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionSyncTransaction);
            }

            public tblPensionSyncSubmissionPayLinkRow NewtblPensionSyncSubmissionPayLinkRow() { return ((tblPensionSyncSubmissionPayLinkRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionSyncSubmissionPayLinkRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionSyncSubmissionPayLinkRow); }
        }

        public partial class tblPensionSyncSubmissionPayLinkRow : global::System.Data.DataRow {
            private tblPensionSyncSubmissionPayLinkDataTable tabletblPensionSyncSubmissionPayLink;

            internal tblPensionSyncSubmissionPayLinkRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionSyncSubmissionPayLink = ((tblPensionSyncSubmissionPayLinkDataTable)(this.Table)); }

            public int lngPKPensionSyncSubmissionPayLink {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionSyncSubmissionPayLink' in table 'tblPensionSyncSubmissionPayLink' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLinkColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncSubmissionPayLink.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPensionSyncSubmissionPayLink' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncSubmissionPayLink.lngFKPayColumn] = value; }
            }

            public int lngFKPensionSyncTransaction {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncSubmissionPayLink.lngFKPensionSyncTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionSyncTransaction' in table 'tblPensionSyncSubmissionPayLink' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncSubmissionPayLink.lngFKPensionSyncTransactionColumn] = value; }
            }
        }
    }
}
