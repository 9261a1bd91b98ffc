// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyAutomatedReport : global::System.Data.DataSet {
        private tblCompanyAutomatedReportDataTable tabletblCompanyAutomatedReport;

        public dstCompanyAutomatedReport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyAutomatedReportDataTable tblCompanyAutomatedReport { get { return this.tabletblCompanyAutomatedReport; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyAutomatedReport cln = ((dstCompanyAutomatedReport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyAutomatedReport = ((tblCompanyAutomatedReportDataTable)(base.Tables["tblCompanyAutomatedReport"]));
            if ((this.tabletblCompanyAutomatedReport != null)) {
                this.tabletblCompanyAutomatedReport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyAutomatedReport";
            this.tabletblCompanyAutomatedReport = new tblCompanyAutomatedReportDataTable();
            base.Tables.Add(this.tabletblCompanyAutomatedReport);
        }

        public partial class tblCompanyAutomatedReportDataTable : global::System.Data.TypedTableBase<tblCompanyAutomatedReportRow> {
            private global::System.Data.DataColumn columnlngPKCompanyAutomatedReport;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngReportNumber;
            private global::System.Data.DataColumn columnlngEnumAction;
            private global::System.Data.DataColumn columnblnCheckingReport;
            private global::System.Data.DataColumn columnblnFinalReport;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnlngenmRecipient;

            public tblCompanyAutomatedReportDataTable() {
                this.TableName = "tblCompanyAutomatedReport";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyAutomatedReportColumn { get { return this.columnlngPKCompanyAutomatedReport; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngReportNumberColumn { get { return this.columnlngReportNumber; } }
            public global::System.Data.DataColumn lngEnumActionColumn { get { return this.columnlngEnumAction; } }
            public global::System.Data.DataColumn blnCheckingReportColumn { get { return this.columnblnCheckingReport; } }
            public global::System.Data.DataColumn blnFinalReportColumn { get { return this.columnblnFinalReport; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngenmRecipientColumn { get { return this.columnlngenmRecipient; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyAutomatedReportRow this[int index] { get { return ((tblCompanyAutomatedReportRow)(this.Rows[index])); } }

            public void AddtblCompanyAutomatedReportRow(tblCompanyAutomatedReportRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyAutomatedReportDataTable cln = ((tblCompanyAutomatedReportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyAutomatedReportDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyAutomatedReport = base.Columns["lngPKCompanyAutomatedReport"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngReportNumber = base.Columns["lngReportNumber"];
                this.columnlngEnumAction = base.Columns["lngEnumAction"];
                this.columnblnCheckingReport = base.Columns["blnCheckingReport"];
                this.columnblnFinalReport = base.Columns["blnFinalReport"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngenmRecipient = base.Columns["lngenmRecipient"];
            }

            private void InitClass() {
                this.columnlngPKCompanyAutomatedReport = new global::System.Data.DataColumn("lngPKCompanyAutomatedReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyAutomatedReport);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngReportNumber = new global::System.Data.DataColumn("lngReportNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngReportNumber);
                this.columnlngEnumAction = new global::System.Data.DataColumn("lngEnumAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEnumAction);
                this.columnblnCheckingReport = new global::System.Data.DataColumn("blnCheckingReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCheckingReport);
                this.columnblnFinalReport = new global::System.Data.DataColumn("blnFinalReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFinalReport);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngenmRecipient = new global::System.Data.DataColumn("lngenmRecipient", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRecipient);
            }

            public tblCompanyAutomatedReportRow NewtblCompanyAutomatedReportRow() { return ((tblCompanyAutomatedReportRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyAutomatedReportRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyAutomatedReportRow); }
        }

        public partial class tblCompanyAutomatedReportRow : global::System.Data.DataRow {
            private tblCompanyAutomatedReportDataTable tabletblCompanyAutomatedReport;

            internal tblCompanyAutomatedReportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyAutomatedReport = ((tblCompanyAutomatedReportDataTable)(this.Table)); }

            public int lngPKCompanyAutomatedReport {
                get {
                    try { return ((int)(this[this.tabletblCompanyAutomatedReport.lngPKCompanyAutomatedReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyAutomatedReport' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.lngPKCompanyAutomatedReportColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyAutomatedReport.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.lngFKCompanyColumn] = value; }
            }

            public int lngReportNumber {
                get {
                    try { return ((int)(this[this.tabletblCompanyAutomatedReport.lngReportNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngReportNumber' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.lngReportNumberColumn] = value; }
            }

            public int lngEnumAction {
                get {
                    try { return ((int)(this[this.tabletblCompanyAutomatedReport.lngEnumActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEnumAction' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.lngEnumActionColumn] = value; }
            }

            public bool blnCheckingReport {
                get {
                    try { return ((bool)(this[this.tabletblCompanyAutomatedReport.blnCheckingReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCheckingReport' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.blnCheckingReportColumn] = value; }
            }

            public bool blnFinalReport {
                get {
                    try { return ((bool)(this[this.tabletblCompanyAutomatedReport.blnFinalReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFinalReport' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.blnFinalReportColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblCompanyAutomatedReport.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngenmRecipient {
                get {
                    try { return ((int)(this[this.tabletblCompanyAutomatedReport.lngenmRecipientColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecipient' in table 'tblCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAutomatedReport.lngenmRecipientColumn] = value; }
            }
        }
    }
}
