// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempBatchInput : global::System.Data.DataSet {
        private tblTempBatchInputDataTable tabletblTempBatchInput;

        public dstTempBatchInput() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempBatchInputDataTable tblTempBatchInput { get { return this.tabletblTempBatchInput; } }

        public override global::System.Data.DataSet Clone() {
            dstTempBatchInput cln = ((dstTempBatchInput)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempBatchInput = ((tblTempBatchInputDataTable)(base.Tables["tblTempBatchInput"]));
            if ((this.tabletblTempBatchInput != null)) {
                this.tabletblTempBatchInput.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempBatchInput";
            this.tabletblTempBatchInput = new tblTempBatchInputDataTable();
            base.Tables.Add(this.tabletblTempBatchInput);
        }

        public partial class tblTempBatchInputDataTable : global::System.Data.TypedTableBase<tblTempBatchInputRow> {
            private global::System.Data.DataColumn columnlngPKTempBatchInput;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKAdditionDeduction;
            private global::System.Data.DataColumn columnlngBatchExtraInputType;
            private global::System.Data.DataColumn columnlngBatchCode;
            private global::System.Data.DataColumn columnlngSequenceNumber;
            private global::System.Data.DataColumn columndblHours;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrValue;
            private global::System.Data.DataColumn columnblnFileImport;
            private global::System.Data.DataColumn columndtmCreatedDate;
            private global::System.Data.DataColumn columnblnProcessed;
            private global::System.Data.DataColumn columnstrVarName;
            private global::System.Data.DataColumn columnstrShortCode;

            public tblTempBatchInputDataTable() {
                this.TableName = "tblTempBatchInput";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempBatchInputColumn { get { return this.columnlngPKTempBatchInput; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKAdditionDeductionColumn { get { return this.columnlngFKAdditionDeduction; } }
            public global::System.Data.DataColumn lngBatchExtraInputTypeColumn { get { return this.columnlngBatchExtraInputType; } }
            public global::System.Data.DataColumn lngBatchCodeColumn { get { return this.columnlngBatchCode; } }
            public global::System.Data.DataColumn lngSequenceNumberColumn { get { return this.columnlngSequenceNumber; } }
            public global::System.Data.DataColumn dblHoursColumn { get { return this.columndblHours; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strValueColumn { get { return this.columnstrValue; } }
            public global::System.Data.DataColumn blnFileImportColumn { get { return this.columnblnFileImport; } }
            public global::System.Data.DataColumn dtmCreatedDateColumn { get { return this.columndtmCreatedDate; } }
            public global::System.Data.DataColumn blnProcessedColumn { get { return this.columnblnProcessed; } }
            public global::System.Data.DataColumn strVarNameColumn { get { return this.columnstrVarName; } }
            public global::System.Data.DataColumn strShortCodeColumn { get { return this.columnstrShortCode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempBatchInputRow this[int index] { get { return ((tblTempBatchInputRow)(this.Rows[index])); } }

            public void AddtblTempBatchInputRow(tblTempBatchInputRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempBatchInputDataTable cln = ((tblTempBatchInputDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempBatchInputDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempBatchInput = base.Columns["lngPKTempBatchInput"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKAdditionDeduction = base.Columns["lngFKAdditionDeduction"];
                this.columnlngBatchExtraInputType = base.Columns["lngBatchExtraInputType"];
                this.columnlngBatchCode = base.Columns["lngBatchCode"];
                this.columnlngSequenceNumber = base.Columns["lngSequenceNumber"];
                this.columndblHours = base.Columns["dblHours"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrValue = base.Columns["strValue"];
                this.columnblnFileImport = base.Columns["blnFileImport"];
                this.columndtmCreatedDate = base.Columns["dtmCreatedDate"];
                this.columnblnProcessed = base.Columns["blnProcessed"];
                this.columnstrVarName = base.Columns["strVarName"];
                this.columnstrShortCode = base.Columns["strShortCode"];
            }

            private void InitClass() {
                this.columnlngPKTempBatchInput = new global::System.Data.DataColumn("lngPKTempBatchInput", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempBatchInput);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKAdditionDeduction = new global::System.Data.DataColumn("lngFKAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAdditionDeduction);
                this.columnlngBatchExtraInputType = new global::System.Data.DataColumn("lngBatchExtraInputType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBatchExtraInputType);
                this.columnlngBatchCode = new global::System.Data.DataColumn("lngBatchCode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBatchCode);
                this.columnlngSequenceNumber = new global::System.Data.DataColumn("lngSequenceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSequenceNumber);
                this.columndblHours = new global::System.Data.DataColumn("dblHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHours);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrValue = new global::System.Data.DataColumn("strValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrValue);
                this.columnblnFileImport = new global::System.Data.DataColumn("blnFileImport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFileImport);
                this.columndtmCreatedDate = new global::System.Data.DataColumn("dtmCreatedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreatedDate);
                this.columnblnProcessed = new global::System.Data.DataColumn("blnProcessed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProcessed);
                this.columnstrVarName = new global::System.Data.DataColumn("strVarName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVarName);
                this.columnstrShortCode = new global::System.Data.DataColumn("strShortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrShortCode);
            }

            public tblTempBatchInputRow NewtblTempBatchInputRow() { return ((tblTempBatchInputRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempBatchInputRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempBatchInputRow); }
        }

        public partial class tblTempBatchInputRow : global::System.Data.DataRow {
            private tblTempBatchInputDataTable tabletblTempBatchInput;

            internal tblTempBatchInputRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempBatchInput = ((tblTempBatchInputDataTable)(this.Table)); }

            public int lngPKTempBatchInput {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngPKTempBatchInputColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempBatchInput' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngPKTempBatchInputColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngFKEmployeeColumn] = value; }
            }

            public int lngFKAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngFKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAdditionDeduction' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngFKAdditionDeductionColumn] = value; }
            }

            public int lngBatchExtraInputType {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngBatchExtraInputTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBatchExtraInputType' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngBatchExtraInputTypeColumn] = value; }
            }

            public int lngBatchCode {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngBatchCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBatchCode' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngBatchCodeColumn] = value; }
            }

            public int lngSequenceNumber {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngSequenceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSequenceNumber' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngSequenceNumberColumn] = value; }
            }

            public double dblHours {
                get {
                    try { return ((double)(this[this.tabletblTempBatchInput.dblHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHours' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.dblHoursColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblTempBatchInput.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.dblAmountColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblTempBatchInput.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.lngFKCompanyColumn] = value; }
            }

            public string strValue {
                get {
                    try { return ((string)(this[this.tabletblTempBatchInput.strValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strValue' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.strValueColumn] = value; }
            }

            public bool blnFileImport {
                get {
                    try { return ((bool)(this[this.tabletblTempBatchInput.blnFileImportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFileImport' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.blnFileImportColumn] = value; }
            }

            public global::System.DateTime dtmCreatedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempBatchInput.dtmCreatedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreatedDate' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.dtmCreatedDateColumn] = value; }
            }

            public bool blnProcessed {
                get {
                    try { return ((bool)(this[this.tabletblTempBatchInput.blnProcessedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProcessed' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.blnProcessedColumn] = value; }
            }

            public string strVarName {
                get {
                    try { return ((string)(this[this.tabletblTempBatchInput.strVarNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVarName' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.strVarNameColumn] = value; }
            }

            public string strShortCode {
                get {
                    try { return ((string)(this[this.tabletblTempBatchInput.strShortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strShortCode' in table 'tblTempBatchInput' is DBNull.", e); }
                }
                set { this[this.tabletblTempBatchInput.strShortCodeColumn] = value; }
            }
        }
    }
}
