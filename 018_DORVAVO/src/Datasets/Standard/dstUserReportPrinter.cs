// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstUserReportPrinter : global::System.Data.DataSet {
        private tblUserReportPrinterDataTable tabletblUserReportPrinter;

        public dstUserReportPrinter() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblUserReportPrinterDataTable tblUserReportPrinter { get { return this.tabletblUserReportPrinter; } }

        public override global::System.Data.DataSet Clone() {
            dstUserReportPrinter cln = ((dstUserReportPrinter)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblUserReportPrinter = ((tblUserReportPrinterDataTable)(base.Tables["tblUserReportPrinter"]));
            if ((this.tabletblUserReportPrinter != null)) {
                this.tabletblUserReportPrinter.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstUserReportPrinter";
            this.tabletblUserReportPrinter = new tblUserReportPrinterDataTable();
            base.Tables.Add(this.tabletblUserReportPrinter);
        }

        public partial class tblUserReportPrinterDataTable : global::System.Data.TypedTableBase<tblUserReportPrinterRow> {
            private global::System.Data.DataColumn columnlngPKUserReportPrinter;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKReport;
            private global::System.Data.DataColumn columnlngFKPrinter;

            public tblUserReportPrinterDataTable() {
                this.TableName = "tblUserReportPrinter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKUserReportPrinterColumn { get { return this.columnlngPKUserReportPrinter; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKReportColumn { get { return this.columnlngFKReport; } }
            public global::System.Data.DataColumn lngFKPrinterColumn { get { return this.columnlngFKPrinter; } }

            public int Count { get { return this.Rows.Count; } }

            public tblUserReportPrinterRow this[int index] { get { return ((tblUserReportPrinterRow)(this.Rows[index])); } }

            public void AddtblUserReportPrinterRow(tblUserReportPrinterRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblUserReportPrinterDataTable cln = ((tblUserReportPrinterDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblUserReportPrinterDataTable(); }

            internal void InitVars() {
                this.columnlngPKUserReportPrinter = base.Columns["lngPKUserReportPrinter"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKReport = base.Columns["lngFKReport"];
                this.columnlngFKPrinter = base.Columns["lngFKPrinter"];
            }

            private void InitClass() {
                this.columnlngPKUserReportPrinter = new global::System.Data.DataColumn("lngPKUserReportPrinter", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUserReportPrinter);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKReport = new global::System.Data.DataColumn("lngFKReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKReport);
                this.columnlngFKPrinter = new global::System.Data.DataColumn("lngFKPrinter", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPrinter);
            }

            public tblUserReportPrinterRow NewtblUserReportPrinterRow() { return ((tblUserReportPrinterRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblUserReportPrinterRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblUserReportPrinterRow); }
        }

        public partial class tblUserReportPrinterRow : global::System.Data.DataRow {
            private tblUserReportPrinterDataTable tabletblUserReportPrinter;

            internal tblUserReportPrinterRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblUserReportPrinter = ((tblUserReportPrinterDataTable)(this.Table)); }

            public int lngPKUserReportPrinter {
                get {
                    try { return ((int)(this[this.tabletblUserReportPrinter.lngPKUserReportPrinterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUserReportPrinter' in table 'tblUserReportPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblUserReportPrinter.lngPKUserReportPrinterColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblUserReportPrinter.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblUserReportPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblUserReportPrinter.lngFKUserColumn] = value; }
            }

            public int lngFKReport {
                get {
                    try { return ((int)(this[this.tabletblUserReportPrinter.lngFKReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKReport' in table 'tblUserReportPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblUserReportPrinter.lngFKReportColumn] = value; }
            }

            public int lngFKPrinter {
                get {
                    try { return ((int)(this[this.tabletblUserReportPrinter.lngFKPrinterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPrinter' in table 'tblUserReportPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblUserReportPrinter.lngFKPrinterColumn] = value; }
            }
        }
    }
}
