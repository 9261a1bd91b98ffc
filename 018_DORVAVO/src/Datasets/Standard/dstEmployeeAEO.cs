// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeAEO : global::System.Data.DataSet {
        private tblEmployeeAEODataTable tabletblEmployeeAEO;

        public dstEmployeeAEO() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeAEODataTable tblEmployeeAEO { get { return this.tabletblEmployeeAEO; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeAEO cln = ((dstEmployeeAEO)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeAEO = ((tblEmployeeAEODataTable)(base.Tables["tblEmployeeAEO"]));
            if ((this.tabletblEmployeeAEO != null)) {
                this.tabletblEmployeeAEO.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeAEO";
            this.tabletblEmployeeAEO = new tblEmployeeAEODataTable();
            base.Tables.Add(this.tabletblEmployeeAEO);
        }

        public partial class tblEmployeeAEODataTable : global::System.Data.TypedTableBase<tblEmployeeAEORow> {
            private global::System.Data.DataColumn columnlngPKEmployeeAEO;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKLUAEO;
            private global::System.Data.DataColumn columndblValue;
            private global::System.Data.DataColumn columndblLoanAmount;
            private global::System.Data.DataColumn columndblBFLoanAmount;
            private global::System.Data.DataColumn columndblLoanDeduction;
            private global::System.Data.DataColumn columndblBFLoanDeduction;
            private global::System.Data.DataColumn columndtmRBStartDate;
            private global::System.Data.DataColumn columnstrAEOReferenceNumber;
            private global::System.Data.DataColumn columndtmAEODateOfIssue;
            private global::System.Data.DataColumn columndtmAEODateReceived;
            private global::System.Data.DataColumn columndtmFinishDate;
            private global::System.Data.DataColumn columnstrAOEIssuingBodyReference;
            private global::System.Data.DataColumn columnblnAEOApplyAdminCharge;
            private global::System.Data.DataColumn columndblProtectedEarnings;
            private global::System.Data.DataColumn columnblnPaymentsFinished;
            private global::System.Data.DataColumn columnblnCAOEARequired;
            private global::System.Data.DataColumn columnlngenmAEO;

            public tblEmployeeAEODataTable() {
                this.TableName = "tblEmployeeAEO";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeAEOColumn { get { return this.columnlngPKEmployeeAEO; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKLUAEOColumn { get { return this.columnlngFKLUAEO; } }
            public global::System.Data.DataColumn dblValueColumn { get { return this.columndblValue; } }
            public global::System.Data.DataColumn dblLoanAmountColumn { get { return this.columndblLoanAmount; } }
            public global::System.Data.DataColumn dblBFLoanAmountColumn { get { return this.columndblBFLoanAmount; } }
            public global::System.Data.DataColumn dblLoanDeductionColumn { get { return this.columndblLoanDeduction; } }
            public global::System.Data.DataColumn dblBFLoanDeductionColumn { get { return this.columndblBFLoanDeduction; } }
            public global::System.Data.DataColumn dtmRBStartDateColumn { get { return this.columndtmRBStartDate; } }
            public global::System.Data.DataColumn strAEOReferenceNumberColumn { get { return this.columnstrAEOReferenceNumber; } }
            public global::System.Data.DataColumn dtmAEODateOfIssueColumn { get { return this.columndtmAEODateOfIssue; } }
            public global::System.Data.DataColumn dtmAEODateReceivedColumn { get { return this.columndtmAEODateReceived; } }
            public global::System.Data.DataColumn dtmFinishDateColumn { get { return this.columndtmFinishDate; } }
            public global::System.Data.DataColumn strAOEIssuingBodyReferenceColumn { get { return this.columnstrAOEIssuingBodyReference; } }
            public global::System.Data.DataColumn blnAEOApplyAdminChargeColumn { get { return this.columnblnAEOApplyAdminCharge; } }
            public global::System.Data.DataColumn dblProtectedEarningsColumn { get { return this.columndblProtectedEarnings; } }
            public global::System.Data.DataColumn blnPaymentsFinishedColumn { get { return this.columnblnPaymentsFinished; } }
            public global::System.Data.DataColumn blnCAOEARequiredColumn { get { return this.columnblnCAOEARequired; } }
            public global::System.Data.DataColumn lngenmAEOColumn { get { return this.columnlngenmAEO; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeAEORow this[int index] { get { return ((tblEmployeeAEORow)(this.Rows[index])); } }

            public void AddtblEmployeeAEORow(tblEmployeeAEORow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeAEODataTable cln = ((tblEmployeeAEODataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeAEODataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeAEO = base.Columns["lngPKEmployeeAEO"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKLUAEO = base.Columns["lngFKLUAEO"];
                this.columndblValue = base.Columns["dblValue"];
                this.columndblLoanAmount = base.Columns["dblLoanAmount"];
                this.columndblBFLoanAmount = base.Columns["dblBFLoanAmount"];
                this.columndblLoanDeduction = base.Columns["dblLoanDeduction"];
                this.columndblBFLoanDeduction = base.Columns["dblBFLoanDeduction"];
                this.columndtmRBStartDate = base.Columns["dtmRBStartDate"];
                this.columnstrAEOReferenceNumber = base.Columns["strAEOReferenceNumber"];
                this.columndtmAEODateOfIssue = base.Columns["dtmAEODateOfIssue"];
                this.columndtmAEODateReceived = base.Columns["dtmAEODateReceived"];
                this.columndtmFinishDate = base.Columns["dtmFinishDate"];
                this.columnstrAOEIssuingBodyReference = base.Columns["strAOEIssuingBodyReference"];
                this.columnblnAEOApplyAdminCharge = base.Columns["blnAEOApplyAdminCharge"];
                this.columndblProtectedEarnings = base.Columns["dblProtectedEarnings"];
                this.columnblnPaymentsFinished = base.Columns["blnPaymentsFinished"];
                this.columnblnCAOEARequired = base.Columns["blnCAOEARequired"];
                this.columnlngenmAEO = base.Columns["lngenmAEO"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeAEO = new global::System.Data.DataColumn("lngPKEmployeeAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeAEO);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKLUAEO = new global::System.Data.DataColumn("lngFKLUAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUAEO);
                this.columndblValue = new global::System.Data.DataColumn("dblValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue);
                this.columndblLoanAmount = new global::System.Data.DataColumn("dblLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLoanAmount);
                this.columndblBFLoanAmount = new global::System.Data.DataColumn("dblBFLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanAmount);
                this.columndblLoanDeduction = new global::System.Data.DataColumn("dblLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLoanDeduction);
                this.columndblBFLoanDeduction = new global::System.Data.DataColumn("dblBFLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanDeduction);
                this.columndtmRBStartDate = new global::System.Data.DataColumn("dtmRBStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmRBStartDate);
                this.columnstrAEOReferenceNumber = new global::System.Data.DataColumn("strAEOReferenceNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAEOReferenceNumber);
                this.columndtmAEODateOfIssue = new global::System.Data.DataColumn("dtmAEODateOfIssue", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAEODateOfIssue);
                this.columndtmAEODateReceived = new global::System.Data.DataColumn("dtmAEODateReceived", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAEODateReceived);
                this.columndtmFinishDate = new global::System.Data.DataColumn("dtmFinishDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFinishDate);
                this.columnstrAOEIssuingBodyReference = new global::System.Data.DataColumn("strAOEIssuingBodyReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAOEIssuingBodyReference);
                this.columnblnAEOApplyAdminCharge = new global::System.Data.DataColumn("blnAEOApplyAdminCharge", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEOApplyAdminCharge);
                this.columndblProtectedEarnings = new global::System.Data.DataColumn("dblProtectedEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblProtectedEarnings);
                this.columnblnPaymentsFinished = new global::System.Data.DataColumn("blnPaymentsFinished", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPaymentsFinished);
                this.columnblnCAOEARequired = new global::System.Data.DataColumn("blnCAOEARequired", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCAOEARequired);
                this.columnlngenmAEO = new global::System.Data.DataColumn("lngenmAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAEO);
            }

            public tblEmployeeAEORow NewtblEmployeeAEORow() { return ((tblEmployeeAEORow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeAEORow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeAEORow); }
        }

        public partial class tblEmployeeAEORow : global::System.Data.DataRow {
            private tblEmployeeAEODataTable tabletblEmployeeAEO;

            internal tblEmployeeAEORow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeAEO = ((tblEmployeeAEODataTable)(this.Table)); }

            public int lngPKEmployeeAEO {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAEO.lngPKEmployeeAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeAEO' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.lngPKEmployeeAEOColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAEO.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.lngFKEmployeeColumn] = value; }
            }

            public int lngFKLUAEO {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAEO.lngFKLUAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUAEO' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.lngFKLUAEOColumn] = value; }
            }

            public double dblValue {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAEO.dblValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dblValueColumn] = value; }
            }

            public double dblLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAEO.dblLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLoanAmount' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dblLoanAmountColumn] = value; }
            }

            public double dblBFLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAEO.dblBFLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanAmount' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dblBFLoanAmountColumn] = value; }
            }

            public double dblLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAEO.dblLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLoanDeduction' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dblLoanDeductionColumn] = value; }
            }

            public double dblBFLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAEO.dblBFLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanDeduction' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dblBFLoanDeductionColumn] = value; }
            }

            public global::System.DateTime dtmRBStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAEO.dtmRBStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmRBStartDate' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dtmRBStartDateColumn] = value; }
            }

            public string strAEOReferenceNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployeeAEO.strAEOReferenceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAEOReferenceNumber' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.strAEOReferenceNumberColumn] = value; }
            }

            public global::System.DateTime dtmAEODateOfIssue {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAEO.dtmAEODateOfIssueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAEODateOfIssue' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dtmAEODateOfIssueColumn] = value; }
            }

            public global::System.DateTime dtmAEODateReceived {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAEO.dtmAEODateReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAEODateReceived' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dtmAEODateReceivedColumn] = value; }
            }

            public global::System.DateTime dtmFinishDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAEO.dtmFinishDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFinishDate' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dtmFinishDateColumn] = value; }
            }

            public string strAOEIssuingBodyReference {
                get {
                    try { return ((string)(this[this.tabletblEmployeeAEO.strAOEIssuingBodyReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAOEIssuingBodyReference' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.strAOEIssuingBodyReferenceColumn] = value; }
            }

            public bool blnAEOApplyAdminCharge {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAEO.blnAEOApplyAdminChargeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEOApplyAdminCharge' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.blnAEOApplyAdminChargeColumn] = value; }
            }

            public double dblProtectedEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAEO.dblProtectedEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblProtectedEarnings' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.dblProtectedEarningsColumn] = value; }
            }

            public bool blnPaymentsFinished {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAEO.blnPaymentsFinishedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPaymentsFinished' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.blnPaymentsFinishedColumn] = value; }
            }

            public bool blnCAOEARequired {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAEO.blnCAOEARequiredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCAOEARequired' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.blnCAOEARequiredColumn] = value; }
            }

            public int lngenmAEO {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAEO.lngenmAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAEO' in table 'tblEmployeeAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAEO.lngenmAEOColumn] = value; }
            }
        }
    }
}
