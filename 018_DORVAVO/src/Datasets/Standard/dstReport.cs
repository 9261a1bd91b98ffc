// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReport : global::System.Data.DataSet {
        private tblReportDataTable tabletblReport;

        public dstReport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportDataTable tblReport { get { return this.tabletblReport; } }

        public override global::System.Data.DataSet Clone() {
            dstReport cln = ((dstReport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReport = ((tblReportDataTable)(base.Tables["tblReport"]));
            if ((this.tabletblReport != null)) {
                this.tabletblReport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReport";
            this.tabletblReport = new tblReportDataTable();
            base.Tables.Add(this.tabletblReport);
        }

        public partial class tblReportDataTable : global::System.Data.TypedTableBase<tblReportRow> {
            private global::System.Data.DataColumn columnlngPKReport;
            private global::System.Data.DataColumn columnlngReportNumber;
            private global::System.Data.DataColumn columnstrReportName;
            private global::System.Data.DataColumn columnblnUserDefinableOffsets;
            private global::System.Data.DataColumn columnblnPayslipReport;
            private global::System.Data.DataColumn columnstrPrinterName;
            private global::System.Data.DataColumn columnlngPaperSize;
            private global::System.Data.DataColumn columnlngPaperBin;
            private global::System.Data.DataColumn columnlngDuplex;
            private global::System.Data.DataColumn columnlngFKReportMessage;
            private global::System.Data.DataColumn columnlngEnumReportEngine;
            private global::System.Data.DataColumn columnlngEnumReportType;
            private global::System.Data.DataColumn columnblnAutomatedReport;
            private global::System.Data.DataColumn columnlngenmReportCategory;
            private global::System.Data.DataColumn columnstrQueryName;
            private global::System.Data.DataColumn columnstrReportFileName;
            private global::System.Data.DataColumn columnstrReportDescription;

            public tblReportDataTable() {
                this.TableName = "tblReport";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportColumn { get { return this.columnlngPKReport; } }
            public global::System.Data.DataColumn lngReportNumberColumn { get { return this.columnlngReportNumber; } }
            public global::System.Data.DataColumn strReportNameColumn { get { return this.columnstrReportName; } }
            public global::System.Data.DataColumn blnUserDefinableOffsetsColumn { get { return this.columnblnUserDefinableOffsets; } }
            public global::System.Data.DataColumn blnPayslipReportColumn { get { return this.columnblnPayslipReport; } }
            public global::System.Data.DataColumn strPrinterNameColumn { get { return this.columnstrPrinterName; } }
            public global::System.Data.DataColumn lngPaperSizeColumn { get { return this.columnlngPaperSize; } }
            public global::System.Data.DataColumn lngPaperBinColumn { get { return this.columnlngPaperBin; } }
            public global::System.Data.DataColumn lngDuplexColumn { get { return this.columnlngDuplex; } }
            public global::System.Data.DataColumn lngFKReportMessageColumn { get { return this.columnlngFKReportMessage; } }
            public global::System.Data.DataColumn lngEnumReportEngineColumn { get { return this.columnlngEnumReportEngine; } }
            public global::System.Data.DataColumn lngEnumReportTypeColumn { get { return this.columnlngEnumReportType; } }
            public global::System.Data.DataColumn blnAutomatedReportColumn { get { return this.columnblnAutomatedReport; } }
            public global::System.Data.DataColumn lngenmReportCategoryColumn { get { return this.columnlngenmReportCategory; } }
            public global::System.Data.DataColumn strQueryNameColumn { get { return this.columnstrQueryName; } }
            public global::System.Data.DataColumn strReportFileNameColumn { get { return this.columnstrReportFileName; } }
            public global::System.Data.DataColumn strReportDescriptionColumn { get { return this.columnstrReportDescription; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportRow this[int index] { get { return ((tblReportRow)(this.Rows[index])); } }

            public void AddtblReportRow(tblReportRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportDataTable cln = ((tblReportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportDataTable(); }

            internal void InitVars() {
                this.columnlngPKReport = base.Columns["lngPKReport"];
                this.columnlngReportNumber = base.Columns["lngReportNumber"];
                this.columnstrReportName = base.Columns["strReportName"];
                this.columnblnUserDefinableOffsets = base.Columns["blnUserDefinableOffsets"];
                this.columnblnPayslipReport = base.Columns["blnPayslipReport"];
                this.columnstrPrinterName = base.Columns["strPrinterName"];
                this.columnlngPaperSize = base.Columns["lngPaperSize"];
                this.columnlngPaperBin = base.Columns["lngPaperBin"];
                this.columnlngDuplex = base.Columns["lngDuplex"];
                this.columnlngFKReportMessage = base.Columns["lngFKReportMessage"];
                this.columnlngEnumReportEngine = base.Columns["lngEnumReportEngine"];
                this.columnlngEnumReportType = base.Columns["lngEnumReportType"];
                this.columnblnAutomatedReport = base.Columns["blnAutomatedReport"];
                this.columnlngenmReportCategory = base.Columns["lngenmReportCategory"];
                this.columnstrQueryName = base.Columns["strQueryName"];
                this.columnstrReportFileName = base.Columns["strReportFileName"];
                this.columnstrReportDescription = base.Columns["strReportDescription"];
            }

            private void InitClass() {
                this.columnlngPKReport = new global::System.Data.DataColumn("lngPKReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReport);
                this.columnlngReportNumber = new global::System.Data.DataColumn("lngReportNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngReportNumber);
                this.columnstrReportName = new global::System.Data.DataColumn("strReportName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrReportName);
                this.columnblnUserDefinableOffsets = new global::System.Data.DataColumn("blnUserDefinableOffsets", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUserDefinableOffsets);
                this.columnblnPayslipReport = new global::System.Data.DataColumn("blnPayslipReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayslipReport);
                this.columnstrPrinterName = new global::System.Data.DataColumn("strPrinterName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrinterName);
                this.columnlngPaperSize = new global::System.Data.DataColumn("lngPaperSize", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPaperSize);
                this.columnlngPaperBin = new global::System.Data.DataColumn("lngPaperBin", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPaperBin);
                this.columnlngDuplex = new global::System.Data.DataColumn("lngDuplex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDuplex);
                this.columnlngFKReportMessage = new global::System.Data.DataColumn("lngFKReportMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKReportMessage);
                this.columnlngEnumReportEngine = new global::System.Data.DataColumn("lngEnumReportEngine", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEnumReportEngine);
                this.columnlngEnumReportType = new global::System.Data.DataColumn("lngEnumReportType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEnumReportType);
                this.columnblnAutomatedReport = new global::System.Data.DataColumn("blnAutomatedReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAutomatedReport);
                this.columnlngenmReportCategory = new global::System.Data.DataColumn("lngenmReportCategory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmReportCategory);
                this.columnstrQueryName = new global::System.Data.DataColumn("strQueryName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrQueryName);
                this.columnstrReportFileName = new global::System.Data.DataColumn("strReportFileName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrReportFileName);
                this.columnstrReportDescription = new global::System.Data.DataColumn("strReportDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrReportDescription);
            }

            public tblReportRow NewtblReportRow() { return ((tblReportRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportRow); }
        }

        public partial class tblReportRow : global::System.Data.DataRow {
            private tblReportDataTable tabletblReport;

            internal tblReportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReport = ((tblReportDataTable)(this.Table)); }

            public int lngPKReport {
                get {
                    try { return ((int)(this[this.tabletblReport.lngPKReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReport' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngPKReportColumn] = value; }
            }

            public int lngReportNumber {
                get {
                    try { return ((int)(this[this.tabletblReport.lngReportNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngReportNumber' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngReportNumberColumn] = value; }
            }

            public string strReportName {
                get {
                    try { return ((string)(this[this.tabletblReport.strReportNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strReportName' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.strReportNameColumn] = value; }
            }

            public bool blnUserDefinableOffsets {
                get {
                    try { return ((bool)(this[this.tabletblReport.blnUserDefinableOffsetsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUserDefinableOffsets' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.blnUserDefinableOffsetsColumn] = value; }
            }

            public bool blnPayslipReport {
                get {
                    try { return ((bool)(this[this.tabletblReport.blnPayslipReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayslipReport' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.blnPayslipReportColumn] = value; }
            }

            public string strPrinterName {
                get {
                    try { return ((string)(this[this.tabletblReport.strPrinterNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrinterName' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.strPrinterNameColumn] = value; }
            }

            public int lngPaperSize {
                get {
                    try { return ((int)(this[this.tabletblReport.lngPaperSizeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPaperSize' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngPaperSizeColumn] = value; }
            }

            public int lngPaperBin {
                get {
                    try { return ((int)(this[this.tabletblReport.lngPaperBinColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPaperBin' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngPaperBinColumn] = value; }
            }

            public int lngDuplex {
                get {
                    try { return ((int)(this[this.tabletblReport.lngDuplexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDuplex' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngDuplexColumn] = value; }
            }

            public int lngFKReportMessage {
                get {
                    try { return ((int)(this[this.tabletblReport.lngFKReportMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKReportMessage' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngFKReportMessageColumn] = value; }
            }

            public int lngEnumReportEngine {
                get {
                    try { return ((int)(this[this.tabletblReport.lngEnumReportEngineColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEnumReportEngine' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngEnumReportEngineColumn] = value; }
            }

            public int lngEnumReportType {
                get {
                    try { return ((int)(this[this.tabletblReport.lngEnumReportTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEnumReportType' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngEnumReportTypeColumn] = value; }
            }

            public bool blnAutomatedReport {
                get {
                    try { return ((bool)(this[this.tabletblReport.blnAutomatedReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAutomatedReport' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.blnAutomatedReportColumn] = value; }
            }

            public int lngenmReportCategory {
                get {
                    try { return ((int)(this[this.tabletblReport.lngenmReportCategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmReportCategory' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.lngenmReportCategoryColumn] = value; }
            }

            public string strQueryName {
                get {
                    try { return ((string)(this[this.tabletblReport.strQueryNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strQueryName' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.strQueryNameColumn] = value; }
            }

            public string strReportFileName {
                get {
                    try { return ((string)(this[this.tabletblReport.strReportFileNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strReportFileName' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.strReportFileNameColumn] = value; }
            }

            public string strReportDescription {
                get {
                    try { return ((string)(this[this.tabletblReport.strReportDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strReportDescription' in table 'tblReport' is DBNull.", e); }
                }
                set { this[this.tabletblReport.strReportDescriptionColumn] = value; }
            }
        }
    }
}
