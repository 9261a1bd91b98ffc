// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNotificationUpdate : global::System.Data.DataSet {
        private tblNotificationUpdateDataTable tabletblNotificationUpdate;

        public dstNotificationUpdate() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNotificationUpdateDataTable tblNotificationUpdate { get { return this.tabletblNotificationUpdate; } }

        public override global::System.Data.DataSet Clone() {
            dstNotificationUpdate cln = ((dstNotificationUpdate)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNotificationUpdate = ((tblNotificationUpdateDataTable)(base.Tables["tblNotificationUpdate"]));
            if ((this.tabletblNotificationUpdate != null)) {
                this.tabletblNotificationUpdate.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNotificationUpdate";
            this.tabletblNotificationUpdate = new tblNotificationUpdateDataTable();
            base.Tables.Add(this.tabletblNotificationUpdate);
        }

        public partial class tblNotificationUpdateDataTable : global::System.Data.TypedTableBase<tblNotificationUpdateRow> {
            private global::System.Data.DataColumn columnlngPKNotificationUpdate;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndatIssueDate;
            private global::System.Data.DataColumn columndatReceivedDate;
            private global::System.Data.DataColumn columnstrTaxYearEnd;
            private global::System.Data.DataColumn columnlngFormType;
            private global::System.Data.DataColumn columnlngSequenceNumber;
            private global::System.Data.DataColumn columnstrEmployerRef;
            private global::System.Data.DataColumn columnstrTitle;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrNINO;
            private global::System.Data.DataColumn columnstrWorksNumber;
            private global::System.Data.DataColumn columndatEffectiveDate;
            private global::System.Data.DataColumn columnstrTaxCode;
            private global::System.Data.DataColumn columnstrWeek1Month1Indicator;
            private global::System.Data.DataColumn columndblTotalPreviousPay;
            private global::System.Data.DataColumn columnstrTotalPreviousPayCurrency;
            private global::System.Data.DataColumn columndblTotalPreviousTax;
            private global::System.Data.DataColumn columnstrTotalPreviousTaxCurrency;
            private global::System.Data.DataColumn columnXMLFile;
            private global::System.Data.DataColumn columndtmStudentLoanStartDate;
            private global::System.Data.DataColumn columndtmSLoanStopDate;
            private global::System.Data.DataColumn columnblnProcessed;

            public tblNotificationUpdateDataTable() {
                this.TableName = "tblNotificationUpdate";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNotificationUpdateColumn { get { return this.columnlngPKNotificationUpdate; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn datIssueDateColumn { get { return this.columndatIssueDate; } }
            public global::System.Data.DataColumn datReceivedDateColumn { get { return this.columndatReceivedDate; } }
            public global::System.Data.DataColumn strTaxYearEndColumn { get { return this.columnstrTaxYearEnd; } }
            public global::System.Data.DataColumn lngFormTypeColumn { get { return this.columnlngFormType; } }
            public global::System.Data.DataColumn lngSequenceNumberColumn { get { return this.columnlngSequenceNumber; } }
            public global::System.Data.DataColumn strEmployerRefColumn { get { return this.columnstrEmployerRef; } }
            public global::System.Data.DataColumn strTitleColumn { get { return this.columnstrTitle; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strNINOColumn { get { return this.columnstrNINO; } }
            public global::System.Data.DataColumn strWorksNumberColumn { get { return this.columnstrWorksNumber; } }
            public global::System.Data.DataColumn datEffectiveDateColumn { get { return this.columndatEffectiveDate; } }
            public global::System.Data.DataColumn strTaxCodeColumn { get { return this.columnstrTaxCode; } }
            public global::System.Data.DataColumn strWeek1Month1IndicatorColumn { get { return this.columnstrWeek1Month1Indicator; } }
            public global::System.Data.DataColumn dblTotalPreviousPayColumn { get { return this.columndblTotalPreviousPay; } }
            public global::System.Data.DataColumn strTotalPreviousPayCurrencyColumn { get { return this.columnstrTotalPreviousPayCurrency; } }
            public global::System.Data.DataColumn dblTotalPreviousTaxColumn { get { return this.columndblTotalPreviousTax; } }
            public global::System.Data.DataColumn strTotalPreviousTaxCurrencyColumn { get { return this.columnstrTotalPreviousTaxCurrency; } }
            public global::System.Data.DataColumn XMLFileColumn { get { return this.columnXMLFile; } }
            public global::System.Data.DataColumn dtmStudentLoanStartDateColumn { get { return this.columndtmStudentLoanStartDate; } }
            public global::System.Data.DataColumn dtmSLoanStopDateColumn { get { return this.columndtmSLoanStopDate; } }
            public global::System.Data.DataColumn blnProcessedColumn { get { return this.columnblnProcessed; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNotificationUpdateRow this[int index] { get { return ((tblNotificationUpdateRow)(this.Rows[index])); } }

            public void AddtblNotificationUpdateRow(tblNotificationUpdateRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNotificationUpdateDataTable cln = ((tblNotificationUpdateDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNotificationUpdateDataTable(); }

            internal void InitVars() {
                this.columnlngPKNotificationUpdate = base.Columns["lngPKNotificationUpdate"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndatIssueDate = base.Columns["datIssueDate"];
                this.columndatReceivedDate = base.Columns["datReceivedDate"];
                this.columnstrTaxYearEnd = base.Columns["strTaxYearEnd"];
                this.columnlngFormType = base.Columns["lngFormType"];
                this.columnlngSequenceNumber = base.Columns["lngSequenceNumber"];
                this.columnstrEmployerRef = base.Columns["strEmployerRef"];
                this.columnstrTitle = base.Columns["strTitle"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrNINO = base.Columns["strNINO"];
                this.columnstrWorksNumber = base.Columns["strWorksNumber"];
                this.columndatEffectiveDate = base.Columns["datEffectiveDate"];
                this.columnstrTaxCode = base.Columns["strTaxCode"];
                this.columnstrWeek1Month1Indicator = base.Columns["strWeek1Month1Indicator"];
                this.columndblTotalPreviousPay = base.Columns["dblTotalPreviousPay"];
                this.columnstrTotalPreviousPayCurrency = base.Columns["strTotalPreviousPayCurrency"];
                this.columndblTotalPreviousTax = base.Columns["dblTotalPreviousTax"];
                this.columnstrTotalPreviousTaxCurrency = base.Columns["strTotalPreviousTaxCurrency"];
                this.columnXMLFile = base.Columns["XMLFile"];
                this.columndtmStudentLoanStartDate = base.Columns["dtmStudentLoanStartDate"];
                this.columndtmSLoanStopDate = base.Columns["dtmSLoanStopDate"];
                this.columnblnProcessed = base.Columns["blnProcessed"];
            }

            private void InitClass() {
                this.columnlngPKNotificationUpdate = new global::System.Data.DataColumn("lngPKNotificationUpdate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNotificationUpdate);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columndatIssueDate = new global::System.Data.DataColumn("datIssueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndatIssueDate);
                this.columndatReceivedDate = new global::System.Data.DataColumn("datReceivedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndatReceivedDate);
                this.columnstrTaxYearEnd = new global::System.Data.DataColumn("strTaxYearEnd", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxYearEnd);
                this.columnlngFormType = new global::System.Data.DataColumn("lngFormType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFormType);
                this.columnlngSequenceNumber = new global::System.Data.DataColumn("lngSequenceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSequenceNumber);
                this.columnstrEmployerRef = new global::System.Data.DataColumn("strEmployerRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerRef);
                this.columnstrTitle = new global::System.Data.DataColumn("strTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTitle);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrNINO = new global::System.Data.DataColumn("strNINO", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINO);
                this.columnstrWorksNumber = new global::System.Data.DataColumn("strWorksNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWorksNumber);
                this.columndatEffectiveDate = new global::System.Data.DataColumn("datEffectiveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndatEffectiveDate);
                this.columnstrTaxCode = new global::System.Data.DataColumn("strTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxCode);
                this.columnstrWeek1Month1Indicator = new global::System.Data.DataColumn("strWeek1Month1Indicator", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWeek1Month1Indicator);
                this.columndblTotalPreviousPay = new global::System.Data.DataColumn("dblTotalPreviousPay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalPreviousPay);
                this.columnstrTotalPreviousPayCurrency = new global::System.Data.DataColumn("strTotalPreviousPayCurrency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTotalPreviousPayCurrency);
                this.columndblTotalPreviousTax = new global::System.Data.DataColumn("dblTotalPreviousTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalPreviousTax);
                this.columnstrTotalPreviousTaxCurrency = new global::System.Data.DataColumn("strTotalPreviousTaxCurrency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTotalPreviousTaxCurrency);
                this.columnXMLFile = new global::System.Data.DataColumn("XMLFile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnXMLFile);
                this.columndtmStudentLoanStartDate = new global::System.Data.DataColumn("dtmStudentLoanStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStudentLoanStartDate);
                this.columndtmSLoanStopDate = new global::System.Data.DataColumn("dtmSLoanStopDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSLoanStopDate);
                this.columnblnProcessed = new global::System.Data.DataColumn("blnProcessed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProcessed);
            }

            public tblNotificationUpdateRow NewtblNotificationUpdateRow() { return ((tblNotificationUpdateRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNotificationUpdateRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNotificationUpdateRow); }
        }

        public partial class tblNotificationUpdateRow : global::System.Data.DataRow {
            private tblNotificationUpdateDataTable tabletblNotificationUpdate;

            internal tblNotificationUpdateRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNotificationUpdate = ((tblNotificationUpdateDataTable)(this.Table)); }

            public int lngPKNotificationUpdate {
                get {
                    try { return ((int)(this[this.tabletblNotificationUpdate.lngPKNotificationUpdateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNotificationUpdate' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.lngPKNotificationUpdateColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblNotificationUpdate.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.lngFKEmployeeColumn] = value; }
            }

            public global::System.DateTime datIssueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotificationUpdate.datIssueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'datIssueDate' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.datIssueDateColumn] = value; }
            }

            public global::System.DateTime datReceivedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotificationUpdate.datReceivedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'datReceivedDate' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.datReceivedDateColumn] = value; }
            }

            public string strTaxYearEnd {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strTaxYearEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxYearEnd' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strTaxYearEndColumn] = value; }
            }

            public int lngFormType {
                get {
                    try { return ((int)(this[this.tabletblNotificationUpdate.lngFormTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFormType' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.lngFormTypeColumn] = value; }
            }

            public int lngSequenceNumber {
                get {
                    try { return ((int)(this[this.tabletblNotificationUpdate.lngSequenceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSequenceNumber' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.lngSequenceNumberColumn] = value; }
            }

            public string strEmployerRef {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strEmployerRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerRef' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strEmployerRefColumn] = value; }
            }

            public string strTitle {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTitle' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strTitleColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strSurnameColumn] = value; }
            }

            public string strNINO {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strNINOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINO' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strNINOColumn] = value; }
            }

            public string strWorksNumber {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strWorksNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWorksNumber' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strWorksNumberColumn] = value; }
            }

            public global::System.DateTime datEffectiveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotificationUpdate.datEffectiveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'datEffectiveDate' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.datEffectiveDateColumn] = value; }
            }

            public string strTaxCode {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strTaxCodeColumn] = value; }
            }

            public string strWeek1Month1Indicator {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strWeek1Month1IndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWeek1Month1Indicator' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strWeek1Month1IndicatorColumn] = value; }
            }

            public double dblTotalPreviousPay {
                get {
                    try { return ((double)(this[this.tabletblNotificationUpdate.dblTotalPreviousPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalPreviousPay' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.dblTotalPreviousPayColumn] = value; }
            }

            public string strTotalPreviousPayCurrency {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strTotalPreviousPayCurrencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTotalPreviousPayCurrency' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strTotalPreviousPayCurrencyColumn] = value; }
            }

            public double dblTotalPreviousTax {
                get {
                    try { return ((double)(this[this.tabletblNotificationUpdate.dblTotalPreviousTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalPreviousTax' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.dblTotalPreviousTaxColumn] = value; }
            }

            public string strTotalPreviousTaxCurrency {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.strTotalPreviousTaxCurrencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTotalPreviousTaxCurrency' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.strTotalPreviousTaxCurrencyColumn] = value; }
            }

            public string XMLFile {
                get {
                    try { return ((string)(this[this.tabletblNotificationUpdate.XMLFileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'XMLFile' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.XMLFileColumn] = value; }
            }

            public global::System.DateTime dtmStudentLoanStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotificationUpdate.dtmStudentLoanStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStudentLoanStartDate' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.dtmStudentLoanStartDateColumn] = value; }
            }

            public global::System.DateTime dtmSLoanStopDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotificationUpdate.dtmSLoanStopDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSLoanStopDate' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.dtmSLoanStopDateColumn] = value; }
            }

            public bool blnProcessed {
                get {
                    try { return ((bool)(this[this.tabletblNotificationUpdate.blnProcessedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProcessed' in table 'tblNotificationUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblNotificationUpdate.blnProcessedColumn] = value; }
            }
        }
    }
}
