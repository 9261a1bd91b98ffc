// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPapdisTransaction : global::System.Data.DataSet {
        private tblPapdisTransactionDataTable tabletblPapdisTransaction;

        public dstPapdisTransaction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPapdisTransactionDataTable tblPapdisTransaction { get { return this.tabletblPapdisTransaction; } }

        public override global::System.Data.DataSet Clone() {
            dstPapdisTransaction cln = ((dstPapdisTransaction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPapdisTransaction = ((tblPapdisTransactionDataTable)(base.Tables["tblPapdisTransaction"]));
            if ((this.tabletblPapdisTransaction != null)) {
                this.tabletblPapdisTransaction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPapdisTransaction";
            this.tabletblPapdisTransaction = new tblPapdisTransactionDataTable();
            base.Tables.Add(this.tabletblPapdisTransaction);
        }

        public partial class tblPapdisTransactionDataTable : global::System.Data.TypedTableBase<tblPapdisTransactionRow> {
            private global::System.Data.DataColumn columnlngPKPapdisTransaction;
            private global::System.Data.DataColumn columnstrRequestURI;
            private global::System.Data.DataColumn columnstrResultsURI;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngHttpStatusCode;
            private global::System.Data.DataColumn columnlngSubmissionId;
            private global::System.Data.DataColumn columndtmExpectedCompletionTime;
            private global::System.Data.DataColumn columnstrErrorCode;
            private global::System.Data.DataColumn columnstrErrorMessage;
            private global::System.Data.DataColumn columnlngTaxPeriod;

            public tblPapdisTransactionDataTable() {
                this.TableName = "tblPapdisTransaction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPapdisTransactionColumn { get { return this.columnlngPKPapdisTransaction; } }
            public global::System.Data.DataColumn strRequestURIColumn { get { return this.columnstrRequestURI; } }
            public global::System.Data.DataColumn strResultsURIColumn { get { return this.columnstrResultsURI; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngHttpStatusCodeColumn { get { return this.columnlngHttpStatusCode; } }
            public global::System.Data.DataColumn lngSubmissionIdColumn { get { return this.columnlngSubmissionId; } }
            public global::System.Data.DataColumn dtmExpectedCompletionTimeColumn { get { return this.columndtmExpectedCompletionTime; } }
            public global::System.Data.DataColumn strErrorCodeColumn { get { return this.columnstrErrorCode; } }
            public global::System.Data.DataColumn strErrorMessageColumn { get { return this.columnstrErrorMessage; } }
            public global::System.Data.DataColumn lngTaxPeriodColumn { get { return this.columnlngTaxPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPapdisTransactionRow this[int index] { get { return ((tblPapdisTransactionRow)(this.Rows[index])); } }

            public void AddtblPapdisTransactionRow(tblPapdisTransactionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPapdisTransactionDataTable cln = ((tblPapdisTransactionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPapdisTransactionDataTable(); }

            internal void InitVars() {
                this.columnlngPKPapdisTransaction = base.Columns["lngPKPapdisTransaction"];
                this.columnstrRequestURI = base.Columns["strRequestURI"];
                this.columnstrResultsURI = base.Columns["strResultsURI"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngHttpStatusCode = base.Columns["lngHttpStatusCode"];
                this.columnlngSubmissionId = base.Columns["lngSubmissionId"];
                this.columndtmExpectedCompletionTime = base.Columns["dtmExpectedCompletionTime"];
                this.columnstrErrorCode = base.Columns["strErrorCode"];
                this.columnstrErrorMessage = base.Columns["strErrorMessage"];
                this.columnlngTaxPeriod = base.Columns["lngTaxPeriod"];
            }

            private void InitClass() {
                this.columnlngPKPapdisTransaction = new global::System.Data.DataColumn("lngPKPapdisTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPapdisTransaction);
                this.columnstrRequestURI = new global::System.Data.DataColumn("strRequestURI", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRequestURI);
                this.columnstrResultsURI = new global::System.Data.DataColumn("strResultsURI", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrResultsURI);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngHttpStatusCode = new global::System.Data.DataColumn("lngHttpStatusCode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHttpStatusCode);
                this.columnlngSubmissionId = new global::System.Data.DataColumn("lngSubmissionId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSubmissionId);
                this.columndtmExpectedCompletionTime = new global::System.Data.DataColumn("dtmExpectedCompletionTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedCompletionTime);
                this.columnstrErrorCode = new global::System.Data.DataColumn("strErrorCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorCode);
                this.columnstrErrorMessage = new global::System.Data.DataColumn("strErrorMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorMessage);
                this.columnlngTaxPeriod = new global::System.Data.DataColumn("lngTaxPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxPeriod);
            }

            public tblPapdisTransactionRow NewtblPapdisTransactionRow() { return ((tblPapdisTransactionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPapdisTransactionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPapdisTransactionRow); }
        }

        public partial class tblPapdisTransactionRow : global::System.Data.DataRow {
            private tblPapdisTransactionDataTable tabletblPapdisTransaction;

            internal tblPapdisTransactionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPapdisTransaction = ((tblPapdisTransactionDataTable)(this.Table)); }

            public int lngPKPapdisTransaction {
                get {
                    try { return ((int)(this[this.tabletblPapdisTransaction.lngPKPapdisTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPapdisTransaction' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.lngPKPapdisTransactionColumn] = value; }
            }

            public string strRequestURI {
                get {
                    try { return ((string)(this[this.tabletblPapdisTransaction.strRequestURIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRequestURI' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.strRequestURIColumn] = value; }
            }

            public string strResultsURI {
                get {
                    try { return ((string)(this[this.tabletblPapdisTransaction.strResultsURIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strResultsURI' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.strResultsURIColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tabletblPapdisTransaction.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.lngenmStatusColumn] = value; }
            }

            public int lngHttpStatusCode {
                get {
                    try { return ((int)(this[this.tabletblPapdisTransaction.lngHttpStatusCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHttpStatusCode' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.lngHttpStatusCodeColumn] = value; }
            }

            public int lngSubmissionId {
                get {
                    try { return ((int)(this[this.tabletblPapdisTransaction.lngSubmissionIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSubmissionId' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.lngSubmissionIdColumn] = value; }
            }

            public global::System.DateTime dtmExpectedCompletionTime {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPapdisTransaction.dtmExpectedCompletionTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedCompletionTime' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.dtmExpectedCompletionTimeColumn] = value; }
            }

            public string strErrorCode {
                get {
                    try { return ((string)(this[this.tabletblPapdisTransaction.strErrorCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorCode' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.strErrorCodeColumn] = value; }
            }

            public string strErrorMessage {
                get {
                    try { return ((string)(this[this.tabletblPapdisTransaction.strErrorMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorMessage' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.strErrorMessageColumn] = value; }
            }

            public int lngTaxPeriod {
                get {
                    try { return ((int)(this[this.tabletblPapdisTransaction.lngTaxPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxPeriod' in table 'tblPapdisTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPapdisTransaction.lngTaxPeriodColumn] = value; }
            }
        }
    }
}
