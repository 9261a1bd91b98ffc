// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNestTransaction : global::System.Data.DataSet {
        private tblNestTransactionDataTable tabletblNestTransaction;

        public dstNestTransaction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNestTransactionDataTable tblNestTransaction { get { return this.tabletblNestTransaction; } }

        public override global::System.Data.DataSet Clone() {
            dstNestTransaction cln = ((dstNestTransaction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNestTransaction = ((tblNestTransactionDataTable)(base.Tables["tblNestTransaction"]));
            if ((this.tabletblNestTransaction != null)) {
                this.tabletblNestTransaction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNestTransaction";
            this.tabletblNestTransaction = new tblNestTransactionDataTable();
            base.Tables.Add(this.tabletblNestTransaction);
        }

        public partial class tblNestTransactionDataTable : global::System.Data.TypedTableBase<tblNestTransactionRow> {
            private global::System.Data.DataColumn columnlngPKNestTransaction;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngenmWebApiMethod;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngHttpStatusCode;
            private global::System.Data.DataColumn columnlngAcknowledgementId;
            private global::System.Data.DataColumn columndtmExpectedCompletionTime;
            private global::System.Data.DataColumn columnstrNestStatus;
            private global::System.Data.DataColumn columnstrResultsUri;
            private global::System.Data.DataColumn columnstrErrorCode;
            private global::System.Data.DataColumn columnstrErrorMessage;
            private global::System.Data.DataColumn columnlngTaxPeriod;
            private global::System.Data.DataColumn columndblTotalAmountPayable;
            private global::System.Data.DataColumn columnstrScheduleRefNumber;
            private global::System.Data.DataColumn columnlngApproveForPaymentAckID;
            private global::System.Data.DataColumn columndtmDateCreated;
            private global::System.Data.DataColumn columnstrSubmissionFileName;

            public tblNestTransactionDataTable() {
                this.TableName = "tblNestTransaction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNestTransactionColumn { get { return this.columnlngPKNestTransaction; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngenmWebApiMethodColumn { get { return this.columnlngenmWebApiMethod; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngHttpStatusCodeColumn { get { return this.columnlngHttpStatusCode; } }
            public global::System.Data.DataColumn lngAcknowledgementIdColumn { get { return this.columnlngAcknowledgementId; } }
            public global::System.Data.DataColumn dtmExpectedCompletionTimeColumn { get { return this.columndtmExpectedCompletionTime; } }
            public global::System.Data.DataColumn strNestStatusColumn { get { return this.columnstrNestStatus; } }
            public global::System.Data.DataColumn strResultsUriColumn { get { return this.columnstrResultsUri; } }
            public global::System.Data.DataColumn strErrorCodeColumn { get { return this.columnstrErrorCode; } }
            public global::System.Data.DataColumn strErrorMessageColumn { get { return this.columnstrErrorMessage; } }
            public global::System.Data.DataColumn lngTaxPeriodColumn { get { return this.columnlngTaxPeriod; } }
            public global::System.Data.DataColumn dblTotalAmountPayableColumn { get { return this.columndblTotalAmountPayable; } }
            public global::System.Data.DataColumn strScheduleRefNumberColumn { get { return this.columnstrScheduleRefNumber; } }
            public global::System.Data.DataColumn lngApproveForPaymentAckIDColumn { get { return this.columnlngApproveForPaymentAckID; } }
            public global::System.Data.DataColumn dtmDateCreatedColumn { get { return this.columndtmDateCreated; } }
            public global::System.Data.DataColumn strSubmissionFileNameColumn { get { return this.columnstrSubmissionFileName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNestTransactionRow this[int index] { get { return ((tblNestTransactionRow)(this.Rows[index])); } }

            public void AddtblNestTransactionRow(tblNestTransactionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNestTransactionDataTable cln = ((tblNestTransactionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNestTransactionDataTable(); }

            internal void InitVars() {
                this.columnlngPKNestTransaction = base.Columns["lngPKNestTransaction"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngenmWebApiMethod = base.Columns["lngenmWebApiMethod"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngHttpStatusCode = base.Columns["lngHttpStatusCode"];
                this.columnlngAcknowledgementId = base.Columns["lngAcknowledgementId"];
                this.columndtmExpectedCompletionTime = base.Columns["dtmExpectedCompletionTime"];
                this.columnstrNestStatus = base.Columns["strNestStatus"];
                this.columnstrResultsUri = base.Columns["strResultsUri"];
                this.columnstrErrorCode = base.Columns["strErrorCode"];
                this.columnstrErrorMessage = base.Columns["strErrorMessage"];
                this.columnlngTaxPeriod = base.Columns["lngTaxPeriod"];
                this.columndblTotalAmountPayable = base.Columns["dblTotalAmountPayable"];
                this.columnstrScheduleRefNumber = base.Columns["strScheduleRefNumber"];
                this.columnlngApproveForPaymentAckID = base.Columns["lngApproveForPaymentAckID"];
                this.columndtmDateCreated = base.Columns["dtmDateCreated"];
                this.columnstrSubmissionFileName = base.Columns["strSubmissionFileName"];
            }

            private void InitClass() {
                this.columnlngPKNestTransaction = new global::System.Data.DataColumn("lngPKNestTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNestTransaction);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngenmWebApiMethod = new global::System.Data.DataColumn("lngenmWebApiMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmWebApiMethod);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngHttpStatusCode = new global::System.Data.DataColumn("lngHttpStatusCode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHttpStatusCode);
                this.columnlngAcknowledgementId = new global::System.Data.DataColumn("lngAcknowledgementId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAcknowledgementId);
                this.columndtmExpectedCompletionTime = new global::System.Data.DataColumn("dtmExpectedCompletionTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedCompletionTime);
                this.columnstrNestStatus = new global::System.Data.DataColumn("strNestStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNestStatus);
                this.columnstrResultsUri = new global::System.Data.DataColumn("strResultsUri", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrResultsUri);
                this.columnstrErrorCode = new global::System.Data.DataColumn("strErrorCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorCode);
                this.columnstrErrorMessage = new global::System.Data.DataColumn("strErrorMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorMessage);
                this.columnlngTaxPeriod = new global::System.Data.DataColumn("lngTaxPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxPeriod);
                this.columndblTotalAmountPayable = new global::System.Data.DataColumn("dblTotalAmountPayable", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalAmountPayable);
                this.columnstrScheduleRefNumber = new global::System.Data.DataColumn("strScheduleRefNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrScheduleRefNumber);
                this.columnlngApproveForPaymentAckID = new global::System.Data.DataColumn("lngApproveForPaymentAckID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngApproveForPaymentAckID);
                this.columndtmDateCreated = new global::System.Data.DataColumn("dtmDateCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateCreated);
                this.columnstrSubmissionFileName = new global::System.Data.DataColumn("strSubmissionFileName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubmissionFileName);
            }

            public tblNestTransactionRow NewtblNestTransactionRow() { return ((tblNestTransactionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNestTransactionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNestTransactionRow); }
        }

        public partial class tblNestTransactionRow : global::System.Data.DataRow {
            private tblNestTransactionDataTable tabletblNestTransaction;

            internal tblNestTransactionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNestTransaction = ((tblNestTransactionDataTable)(this.Table)); }

            public int lngPKNestTransaction {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngPKNestTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNestTransaction' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngPKNestTransactionColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngFKCompanyColumn] = value; }
            }

            public int lngenmWebApiMethod {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngenmWebApiMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmWebApiMethod' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngenmWebApiMethodColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngenmStatusColumn] = value; }
            }

            public int lngHttpStatusCode {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngHttpStatusCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHttpStatusCode' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngHttpStatusCodeColumn] = value; }
            }

            public int lngAcknowledgementId {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngAcknowledgementIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAcknowledgementId' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngAcknowledgementIdColumn] = value; }
            }

            public global::System.DateTime dtmExpectedCompletionTime {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNestTransaction.dtmExpectedCompletionTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedCompletionTime' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.dtmExpectedCompletionTimeColumn] = value; }
            }

            public string strNestStatus {
                get {
                    try { return ((string)(this[this.tabletblNestTransaction.strNestStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNestStatus' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.strNestStatusColumn] = value; }
            }

            public string strResultsUri {
                get {
                    try { return ((string)(this[this.tabletblNestTransaction.strResultsUriColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strResultsUri' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.strResultsUriColumn] = value; }
            }

            public string strErrorCode {
                get {
                    try { return ((string)(this[this.tabletblNestTransaction.strErrorCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorCode' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.strErrorCodeColumn] = value; }
            }

            public string strErrorMessage {
                get {
                    try { return ((string)(this[this.tabletblNestTransaction.strErrorMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorMessage' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.strErrorMessageColumn] = value; }
            }

            public int lngTaxPeriod {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngTaxPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxPeriod' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngTaxPeriodColumn] = value; }
            }

            public double dblTotalAmountPayable {
                get {
                    try { return ((double)(this[this.tabletblNestTransaction.dblTotalAmountPayableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalAmountPayable' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.dblTotalAmountPayableColumn] = value; }
            }

            public string strScheduleRefNumber {
                get {
                    try { return ((string)(this[this.tabletblNestTransaction.strScheduleRefNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strScheduleRefNumber' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.strScheduleRefNumberColumn] = value; }
            }

            public int lngApproveForPaymentAckID {
                get {
                    try { return ((int)(this[this.tabletblNestTransaction.lngApproveForPaymentAckIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngApproveForPaymentAckID' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.lngApproveForPaymentAckIDColumn] = value; }
            }

            public global::System.DateTime dtmDateCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNestTransaction.dtmDateCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateCreated' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.dtmDateCreatedColumn] = value; }
            }

            public string strSubmissionFileName {
                get {
                    try { return ((string)(this[this.tabletblNestTransaction.strSubmissionFileNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubmissionFileName' in table 'tblNestTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblNestTransaction.strSubmissionFileNameColumn] = value; }
            }
        }
    }
}
