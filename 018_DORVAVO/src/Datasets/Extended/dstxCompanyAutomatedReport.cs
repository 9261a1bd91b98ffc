// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyAutomatedReport : global::System.Data.DataSet {
        private spxSelectCompanyAutomatedReportDataTable tablespxSelectCompanyAutomatedReport;

        public dstxCompanyAutomatedReport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCompanyAutomatedReportDataTable spxSelectCompanyAutomatedReport { get { return this.tablespxSelectCompanyAutomatedReport; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyAutomatedReport cln = ((dstxCompanyAutomatedReport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCompanyAutomatedReport = ((spxSelectCompanyAutomatedReportDataTable)(base.Tables["spxSelectCompanyAutomatedReport"]));
            if ((this.tablespxSelectCompanyAutomatedReport != null)) {
                this.tablespxSelectCompanyAutomatedReport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyAutomatedReport";
            this.tablespxSelectCompanyAutomatedReport = new spxSelectCompanyAutomatedReportDataTable();
            base.Tables.Add(this.tablespxSelectCompanyAutomatedReport);
        }

        public partial class spxSelectCompanyAutomatedReportDataTable : global::System.Data.TypedTableBase<spxSelectCompanyAutomatedReportRow> {
            private global::System.Data.DataColumn columnlngEnumAction;
            private global::System.Data.DataColumn columnlngReportNumber;
            private global::System.Data.DataColumn columnlngenmRecipient;
            private global::System.Data.DataColumn columnblnCheckingReport;
            private global::System.Data.DataColumn columnblnFinalReport;
            private global::System.Data.DataColumn columnstrReportName;
            private global::System.Data.DataColumn columnstrCompanyName;

            public spxSelectCompanyAutomatedReportDataTable() {
                this.TableName = "spxSelectCompanyAutomatedReport";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngEnumActionColumn { get { return this.columnlngEnumAction; } }
            public global::System.Data.DataColumn lngReportNumberColumn { get { return this.columnlngReportNumber; } }
            public global::System.Data.DataColumn lngenmRecipientColumn { get { return this.columnlngenmRecipient; } }
            public global::System.Data.DataColumn blnCheckingReportColumn { get { return this.columnblnCheckingReport; } }
            public global::System.Data.DataColumn blnFinalReportColumn { get { return this.columnblnFinalReport; } }
            public global::System.Data.DataColumn strReportNameColumn { get { return this.columnstrReportName; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectCompanyAutomatedReportRow this[int index] { get { return ((spxSelectCompanyAutomatedReportRow)(this.Rows[index])); } }

            public void AddspxSelectCompanyAutomatedReportRow(spxSelectCompanyAutomatedReportRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCompanyAutomatedReportDataTable cln = ((spxSelectCompanyAutomatedReportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCompanyAutomatedReportDataTable(); }

            internal void InitVars() {
                this.columnlngEnumAction = base.Columns["lngEnumAction"];
                this.columnlngReportNumber = base.Columns["lngReportNumber"];
                this.columnlngenmRecipient = base.Columns["lngenmRecipient"];
                this.columnblnCheckingReport = base.Columns["blnCheckingReport"];
                this.columnblnFinalReport = base.Columns["blnFinalReport"];
                this.columnstrReportName = base.Columns["strReportName"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
            }

            private void InitClass() {
                this.columnlngEnumAction = new global::System.Data.DataColumn("lngEnumAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEnumAction);
                this.columnlngReportNumber = new global::System.Data.DataColumn("lngReportNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngReportNumber);
                this.columnlngenmRecipient = new global::System.Data.DataColumn("lngenmRecipient", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRecipient);
                this.columnblnCheckingReport = new global::System.Data.DataColumn("blnCheckingReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCheckingReport);
                this.columnblnFinalReport = new global::System.Data.DataColumn("blnFinalReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFinalReport);
                this.columnstrReportName = new global::System.Data.DataColumn("strReportName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrReportName);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
            }

            public spxSelectCompanyAutomatedReportRow NewspxSelectCompanyAutomatedReportRow() { return ((spxSelectCompanyAutomatedReportRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCompanyAutomatedReportRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCompanyAutomatedReportRow); }
        }

        public partial class spxSelectCompanyAutomatedReportRow : global::System.Data.DataRow {
            private spxSelectCompanyAutomatedReportDataTable tablespxSelectCompanyAutomatedReport;

            internal spxSelectCompanyAutomatedReportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCompanyAutomatedReport = ((spxSelectCompanyAutomatedReportDataTable)(this.Table)); }

            public int lngEnumAction {
                get {
                    try { return ((int)(this[this.tablespxSelectCompanyAutomatedReport.lngEnumActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEnumAction' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.lngEnumActionColumn] = value; }
            }

            public int lngReportNumber {
                get {
                    try { return ((int)(this[this.tablespxSelectCompanyAutomatedReport.lngReportNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngReportNumber' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.lngReportNumberColumn] = value; }
            }

            public int lngenmRecipient {
                get {
                    try { return ((int)(this[this.tablespxSelectCompanyAutomatedReport.lngenmRecipientColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecipient' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.lngenmRecipientColumn] = value; }
            }

            public bool blnCheckingReport {
                get {
                    try { return ((bool)(this[this.tablespxSelectCompanyAutomatedReport.blnCheckingReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCheckingReport' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.blnCheckingReportColumn] = value; }
            }

            public bool blnFinalReport {
                get {
                    try { return ((bool)(this[this.tablespxSelectCompanyAutomatedReport.blnFinalReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFinalReport' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.blnFinalReportColumn] = value; }
            }

            public string strReportName {
                get {
                    try { return ((string)(this[this.tablespxSelectCompanyAutomatedReport.strReportNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strReportName' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.strReportNameColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablespxSelectCompanyAutomatedReport.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'spxSelectCompanyAutomatedReport' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyAutomatedReport.strCompanyNameColumn] = value; }
            }
        }
    }
}
