// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPrinterReport : global::System.Data.DataSet {
        private tblPrinterReportDataTable tabletblPrinterReport;

        public dstPrinterReport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPrinterReportDataTable tblPrinterReport { get { return this.tabletblPrinterReport; } }

        public override global::System.Data.DataSet Clone() {
            dstPrinterReport cln = ((dstPrinterReport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPrinterReport = ((tblPrinterReportDataTable)(base.Tables["tblPrinterReport"]));
            if ((this.tabletblPrinterReport != null)) {
                this.tabletblPrinterReport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPrinterReport";
            this.tabletblPrinterReport = new tblPrinterReportDataTable();
            base.Tables.Add(this.tabletblPrinterReport);
        }

        public partial class tblPrinterReportDataTable : global::System.Data.TypedTableBase<tblPrinterReportRow> {
            private global::System.Data.DataColumn columnlngPKPrinterReport;
            private global::System.Data.DataColumn columnlngFKPrinter;
            private global::System.Data.DataColumn columnlngFKReport;
            private global::System.Data.DataColumn columndblMarginOffsetTop;
            private global::System.Data.DataColumn columndblMarginOffsetLeft;

            public tblPrinterReportDataTable() {
                this.TableName = "tblPrinterReport";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPrinterReportColumn { get { return this.columnlngPKPrinterReport; } }
            public global::System.Data.DataColumn lngFKPrinterColumn { get { return this.columnlngFKPrinter; } }
            public global::System.Data.DataColumn lngFKReportColumn { get { return this.columnlngFKReport; } }
            public global::System.Data.DataColumn dblMarginOffsetTopColumn { get { return this.columndblMarginOffsetTop; } }
            public global::System.Data.DataColumn dblMarginOffsetLeftColumn { get { return this.columndblMarginOffsetLeft; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPrinterReportRow this[int index] { get { return ((tblPrinterReportRow)(this.Rows[index])); } }

            public void AddtblPrinterReportRow(tblPrinterReportRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPrinterReportDataTable cln = ((tblPrinterReportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPrinterReportDataTable(); }

            internal void InitVars() {
                this.columnlngPKPrinterReport = base.Columns["lngPKPrinterReport"];
                this.columnlngFKPrinter = base.Columns["lngFKPrinter"];
                this.columnlngFKReport = base.Columns["lngFKReport"];
                this.columndblMarginOffsetTop = base.Columns["dblMarginOffsetTop"];
                this.columndblMarginOffsetLeft = base.Columns["dblMarginOffsetLeft"];
            }

            private void InitClass() {
                this.columnlngPKPrinterReport = new global::System.Data.DataColumn("lngPKPrinterReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPrinterReport);
                this.columnlngFKPrinter = new global::System.Data.DataColumn("lngFKPrinter", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPrinter);
                this.columnlngFKReport = new global::System.Data.DataColumn("lngFKReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKReport);
                this.columndblMarginOffsetTop = new global::System.Data.DataColumn("dblMarginOffsetTop", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMarginOffsetTop);
                this.columndblMarginOffsetLeft = new global::System.Data.DataColumn("dblMarginOffsetLeft", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMarginOffsetLeft);
            }

            public tblPrinterReportRow NewtblPrinterReportRow() { return ((tblPrinterReportRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPrinterReportRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPrinterReportRow); }
        }

        public partial class tblPrinterReportRow : global::System.Data.DataRow {
            private tblPrinterReportDataTable tabletblPrinterReport;

            internal tblPrinterReportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPrinterReport = ((tblPrinterReportDataTable)(this.Table)); }

            public int lngPKPrinterReport {
                get {
                    try { return ((int)(this[this.tabletblPrinterReport.lngPKPrinterReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPrinterReport' in table 'tblPrinterReport' is DBNull.", e); }
                }
                set { this[this.tabletblPrinterReport.lngPKPrinterReportColumn] = value; }
            }

            public int lngFKPrinter {
                get {
                    try { return ((int)(this[this.tabletblPrinterReport.lngFKPrinterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPrinter' in table 'tblPrinterReport' is DBNull.", e); }
                }
                set { this[this.tabletblPrinterReport.lngFKPrinterColumn] = value; }
            }

            public int lngFKReport {
                get {
                    try { return ((int)(this[this.tabletblPrinterReport.lngFKReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKReport' in table 'tblPrinterReport' is DBNull.", e); }
                }
                set { this[this.tabletblPrinterReport.lngFKReportColumn] = value; }
            }

            public double dblMarginOffsetTop {
                get {
                    try { return ((double)(this[this.tabletblPrinterReport.dblMarginOffsetTopColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMarginOffsetTop' in table 'tblPrinterReport' is DBNull.", e); }
                }
                set { this[this.tabletblPrinterReport.dblMarginOffsetTopColumn] = value; }
            }

            public double dblMarginOffsetLeft {
                get {
                    try { return ((double)(this[this.tabletblPrinterReport.dblMarginOffsetLeftColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMarginOffsetLeft' in table 'tblPrinterReport' is DBNull.", e); }
                }
                set { this[this.tabletblPrinterReport.dblMarginOffsetLeftColumn] = value; }
            }
        }
    }
}
