// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalReport : global::System.Data.DataSet {
        private tblPortalReportDataTable tabletblPortalReport;

        public dstxPortalReport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPortalReportDataTable tblPortalReport { get { return this.tabletblPortalReport; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalReport cln = ((dstxPortalReport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPortalReport = ((tblPortalReportDataTable)(base.Tables["tblPortalReport"]));
            if ((this.tabletblPortalReport != null)) {
                this.tabletblPortalReport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalReport";
            this.tabletblPortalReport = new tblPortalReportDataTable();
            base.Tables.Add(this.tabletblPortalReport);
        }

        public partial class tblPortalReportDataTable : global::System.Data.TypedTableBase<tblPortalReportRow> {

            public tblPortalReportDataTable() {
                this.TableName = "tblPortalReport";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalReportRow this[int index] { get { return ((tblPortalReportRow)(this.Rows[index])); } }

            public void AddtblPortalReportRow(tblPortalReportRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalReportDataTable cln = ((tblPortalReportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalReportDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalReportRow NewtblPortalReportRow() { return ((tblPortalReportRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalReportRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalReportRow); }
        }

        public partial class tblPortalReportRow : global::System.Data.DataRow {
            private tblPortalReportDataTable tabletblPortalReport;

            internal tblPortalReportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalReport = ((tblPortalReportDataTable)(this.Table)); }
        }
    }
}
