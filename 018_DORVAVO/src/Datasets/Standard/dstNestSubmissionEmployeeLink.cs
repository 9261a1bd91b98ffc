// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNestSubmissionEmployeeLink : global::System.Data.DataSet {
        private tblNestSubmissionEmployeeLinkDataTable tabletblNestSubmissionEmployeeLink;

        public dstNestSubmissionEmployeeLink() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNestSubmissionEmployeeLinkDataTable tblNestSubmissionEmployeeLink { get { return this.tabletblNestSubmissionEmployeeLink; } }

        public override global::System.Data.DataSet Clone() {
            dstNestSubmissionEmployeeLink cln = ((dstNestSubmissionEmployeeLink)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNestSubmissionEmployeeLink = ((tblNestSubmissionEmployeeLinkDataTable)(base.Tables["tblNestSubmissionEmployeeLink"]));
            if ((this.tabletblNestSubmissionEmployeeLink != null)) {
                this.tabletblNestSubmissionEmployeeLink.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNestSubmissionEmployeeLink";
            this.tabletblNestSubmissionEmployeeLink = new tblNestSubmissionEmployeeLinkDataTable();
            base.Tables.Add(this.tabletblNestSubmissionEmployeeLink);
        }

        public partial class tblNestSubmissionEmployeeLinkDataTable : global::System.Data.TypedTableBase<tblNestSubmissionEmployeeLinkRow> {
            private global::System.Data.DataColumn columnlngPKNestSubmissionEmployeeLink;
            private global::System.Data.DataColumn columnlngFKNestTransaction;
            private global::System.Data.DataColumn columnlngFKEmployee;

            public tblNestSubmissionEmployeeLinkDataTable() {
                this.TableName = "tblNestSubmissionEmployeeLink";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNestSubmissionEmployeeLinkColumn { get { return this.columnlngPKNestSubmissionEmployeeLink; } }
            public global::System.Data.DataColumn lngFKNestTransactionColumn { get { return this.columnlngFKNestTransaction; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNestSubmissionEmployeeLinkRow this[int index] { get { return ((tblNestSubmissionEmployeeLinkRow)(this.Rows[index])); } }

            public void AddtblNestSubmissionEmployeeLinkRow(tblNestSubmissionEmployeeLinkRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNestSubmissionEmployeeLinkDataTable cln = ((tblNestSubmissionEmployeeLinkDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNestSubmissionEmployeeLinkDataTable(); }

            internal void InitVars() {
                this.columnlngPKNestSubmissionEmployeeLink = base.Columns["lngPKNestSubmissionEmployeeLink"];
                this.columnlngFKNestTransaction = base.Columns["lngFKNestTransaction"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
            }

            private void InitClass() {
                this.columnlngPKNestSubmissionEmployeeLink = new global::System.Data.DataColumn("lngPKNestSubmissionEmployeeLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNestSubmissionEmployeeLink);
                this.columnlngFKNestTransaction = new global::System.Data.DataColumn("lngFKNestTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKNestTransaction);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
            }

            public tblNestSubmissionEmployeeLinkRow NewtblNestSubmissionEmployeeLinkRow() { return ((tblNestSubmissionEmployeeLinkRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNestSubmissionEmployeeLinkRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNestSubmissionEmployeeLinkRow); }
        }

        public partial class tblNestSubmissionEmployeeLinkRow : global::System.Data.DataRow {
            private tblNestSubmissionEmployeeLinkDataTable tabletblNestSubmissionEmployeeLink;

            internal tblNestSubmissionEmployeeLinkRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNestSubmissionEmployeeLink = ((tblNestSubmissionEmployeeLinkDataTable)(this.Table)); }

            public int lngPKNestSubmissionEmployeeLink {
                get {
                    try { return ((int)(this[this.tabletblNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNestSubmissionEmployeeLink' in table 'tblNestSubmissionEmployeeLink' is DBNull.", e); }
                }
                set { this[this.tabletblNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLinkColumn] = value; }
            }

            public int lngFKNestTransaction {
                get {
                    try { return ((int)(this[this.tabletblNestSubmissionEmployeeLink.lngFKNestTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKNestTransaction' in table 'tblNestSubmissionEmployeeLink' is DBNull.", e); }
                }
                set { this[this.tabletblNestSubmissionEmployeeLink.lngFKNestTransactionColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblNestSubmissionEmployeeLink.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblNestSubmissionEmployeeLink' is DBNull.", e); }
                }
                set { this[this.tabletblNestSubmissionEmployeeLink.lngFKEmployeeColumn] = value; }
            }
        }
    }
}
