// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionSyncTransaction : global::System.Data.DataSet {
        private tblPensionSyncTransactionDataTable tabletblPensionSyncTransaction;

        public dstPensionSyncTransaction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionSyncTransactionDataTable tblPensionSyncTransaction { get { return this.tabletblPensionSyncTransaction; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionSyncTransaction cln = ((dstPensionSyncTransaction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionSyncTransaction = ((tblPensionSyncTransactionDataTable)(base.Tables["tblPensionSyncTransaction"]));
            if ((this.tabletblPensionSyncTransaction != null)) {
                this.tabletblPensionSyncTransaction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionSyncTransaction";
            this.tabletblPensionSyncTransaction = new tblPensionSyncTransactionDataTable();
            base.Tables.Add(this.tabletblPensionSyncTransaction);
        }

        public partial class tblPensionSyncTransactionDataTable : global::System.Data.TypedTableBase<tblPensionSyncTransactionRow> {
            private global::System.Data.DataColumn columnlngPKPensionSyncTransaction;
            private global::System.Data.DataColumn columnstrRequestURI;
            private global::System.Data.DataColumn columnstrResultsURI;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngHttpStatusCode;
            private global::System.Data.DataColumn columnstrJobId;
            private global::System.Data.DataColumn columnstrDocumentId;
            private global::System.Data.DataColumn columnstrErrorCode;
            private global::System.Data.DataColumn columnstrErrorMessage;
            private global::System.Data.DataColumn columnlngenmDestination;
            private global::System.Data.DataColumn columnlngenmFilesubmissionType;
            private global::System.Data.DataColumn columnlngTaxPeriod;
            private global::System.Data.DataColumn columnstrPensionSyncStatus;
            private global::System.Data.DataColumn columnlngPercentageComplete;
            private global::System.Data.DataColumn columnstrPensionSyncStage;
            private global::System.Data.DataColumn columndtmDateCreated;
            private global::System.Data.DataColumn columndtmDateModified;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnlngenmMessageType;
            private global::System.Data.DataColumn columnstrXMLPath;

            public tblPensionSyncTransactionDataTable() {
                this.TableName = "tblPensionSyncTransaction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionSyncTransactionColumn { get { return this.columnlngPKPensionSyncTransaction; } }
            public global::System.Data.DataColumn strRequestURIColumn { get { return this.columnstrRequestURI; } }
            public global::System.Data.DataColumn strResultsURIColumn { get { return this.columnstrResultsURI; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngHttpStatusCodeColumn { get { return this.columnlngHttpStatusCode; } }
            public global::System.Data.DataColumn strJobIdColumn { get { return this.columnstrJobId; } }
            public global::System.Data.DataColumn strDocumentIdColumn { get { return this.columnstrDocumentId; } }
            public global::System.Data.DataColumn strErrorCodeColumn { get { return this.columnstrErrorCode; } }
            public global::System.Data.DataColumn strErrorMessageColumn { get { return this.columnstrErrorMessage; } }
            public global::System.Data.DataColumn lngenmDestinationColumn { get { return this.columnlngenmDestination; } }
            public global::System.Data.DataColumn lngenmFilesubmissionTypeColumn { get { return this.columnlngenmFilesubmissionType; } }
            public global::System.Data.DataColumn lngTaxPeriodColumn { get { return this.columnlngTaxPeriod; } }
            public global::System.Data.DataColumn strPensionSyncStatusColumn { get { return this.columnstrPensionSyncStatus; } }
            public global::System.Data.DataColumn lngPercentageCompleteColumn { get { return this.columnlngPercentageComplete; } }
            public global::System.Data.DataColumn strPensionSyncStageColumn { get { return this.columnstrPensionSyncStage; } }
            public global::System.Data.DataColumn dtmDateCreatedColumn { get { return this.columndtmDateCreated; } }
            public global::System.Data.DataColumn dtmDateModifiedColumn { get { return this.columndtmDateModified; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngenmMessageTypeColumn { get { return this.columnlngenmMessageType; } }
            public global::System.Data.DataColumn strXMLPathColumn { get { return this.columnstrXMLPath; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionSyncTransactionRow this[int index] { get { return ((tblPensionSyncTransactionRow)(this.Rows[index])); } }

            public void AddtblPensionSyncTransactionRow(tblPensionSyncTransactionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionSyncTransactionDataTable cln = ((tblPensionSyncTransactionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionSyncTransactionDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionSyncTransaction = base.Columns["lngPKPensionSyncTransaction"];
                this.columnstrRequestURI = base.Columns["strRequestURI"];
                this.columnstrResultsURI = base.Columns["strResultsURI"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngHttpStatusCode = base.Columns["lngHttpStatusCode"];
                this.columnstrJobId = base.Columns["strJobId"];
                this.columnstrDocumentId = base.Columns["strDocumentId"];
                this.columnstrErrorCode = base.Columns["strErrorCode"];
                this.columnstrErrorMessage = base.Columns["strErrorMessage"];
                this.columnlngenmDestination = base.Columns["lngenmDestination"];
                this.columnlngenmFilesubmissionType = base.Columns["lngenmFilesubmissionType"];
                this.columnlngTaxPeriod = base.Columns["lngTaxPeriod"];
                this.columnstrPensionSyncStatus = base.Columns["strPensionSyncStatus"];
                this.columnlngPercentageComplete = base.Columns["lngPercentageComplete"];
                this.columnstrPensionSyncStage = base.Columns["strPensionSyncStage"];
                this.columndtmDateCreated = base.Columns["dtmDateCreated"];
                this.columndtmDateModified = base.Columns["dtmDateModified"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngenmMessageType = base.Columns["lngenmMessageType"];
                this.columnstrXMLPath = base.Columns["strXMLPath"];
            }

            private void InitClass() {
                this.columnlngPKPensionSyncTransaction = new global::System.Data.DataColumn("lngPKPensionSyncTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionSyncTransaction);
                this.columnstrRequestURI = new global::System.Data.DataColumn("strRequestURI", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRequestURI);
                this.columnstrResultsURI = new global::System.Data.DataColumn("strResultsURI", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrResultsURI);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngHttpStatusCode = new global::System.Data.DataColumn("lngHttpStatusCode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHttpStatusCode);
                this.columnstrJobId = new global::System.Data.DataColumn("strJobId", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrJobId);
                this.columnstrDocumentId = new global::System.Data.DataColumn("strDocumentId", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDocumentId);
                this.columnstrErrorCode = new global::System.Data.DataColumn("strErrorCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorCode);
                this.columnstrErrorMessage = new global::System.Data.DataColumn("strErrorMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorMessage);
                this.columnlngenmDestination = new global::System.Data.DataColumn("lngenmDestination", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmDestination);
                this.columnlngenmFilesubmissionType = new global::System.Data.DataColumn("lngenmFilesubmissionType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFilesubmissionType);
                this.columnlngTaxPeriod = new global::System.Data.DataColumn("lngTaxPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxPeriod);
                this.columnstrPensionSyncStatus = new global::System.Data.DataColumn("strPensionSyncStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSyncStatus);
                this.columnlngPercentageComplete = new global::System.Data.DataColumn("lngPercentageComplete", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPercentageComplete);
                this.columnstrPensionSyncStage = new global::System.Data.DataColumn("strPensionSyncStage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSyncStage);
                this.columndtmDateCreated = new global::System.Data.DataColumn("dtmDateCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateCreated);
                this.columndtmDateModified = new global::System.Data.DataColumn("dtmDateModified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateModified);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngenmMessageType = new global::System.Data.DataColumn("lngenmMessageType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmMessageType);
                this.columnstrXMLPath = new global::System.Data.DataColumn("strXMLPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrXMLPath);
            }

            public tblPensionSyncTransactionRow NewtblPensionSyncTransactionRow() { return ((tblPensionSyncTransactionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionSyncTransactionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionSyncTransactionRow); }
        }

        public partial class tblPensionSyncTransactionRow : global::System.Data.DataRow {
            private tblPensionSyncTransactionDataTable tabletblPensionSyncTransaction;

            internal tblPensionSyncTransactionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionSyncTransaction = ((tblPensionSyncTransactionDataTable)(this.Table)); }

            public int lngPKPensionSyncTransaction {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngPKPensionSyncTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionSyncTransaction' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngPKPensionSyncTransactionColumn] = value; }
            }

            public string strRequestURI {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strRequestURIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRequestURI' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strRequestURIColumn] = value; }
            }

            public string strResultsURI {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strResultsURIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strResultsURI' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strResultsURIColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngenmStatusColumn] = value; }
            }

            public int lngHttpStatusCode {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngHttpStatusCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHttpStatusCode' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngHttpStatusCodeColumn] = value; }
            }

            public string strJobId {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strJobIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strJobId' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strJobIdColumn] = value; }
            }

            public string strDocumentId {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strDocumentIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDocumentId' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strDocumentIdColumn] = value; }
            }

            public string strErrorCode {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strErrorCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorCode' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strErrorCodeColumn] = value; }
            }

            public string strErrorMessage {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strErrorMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorMessage' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strErrorMessageColumn] = value; }
            }

            public int lngenmDestination {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngenmDestinationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmDestination' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngenmDestinationColumn] = value; }
            }

            public int lngenmFilesubmissionType {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngenmFilesubmissionTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFilesubmissionType' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngenmFilesubmissionTypeColumn] = value; }
            }

            public int lngTaxPeriod {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngTaxPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxPeriod' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngTaxPeriodColumn] = value; }
            }

            public string strPensionSyncStatus {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strPensionSyncStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSyncStatus' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strPensionSyncStatusColumn] = value; }
            }

            public int lngPercentageComplete {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngPercentageCompleteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPercentageComplete' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngPercentageCompleteColumn] = value; }
            }

            public string strPensionSyncStage {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strPensionSyncStageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSyncStage' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strPensionSyncStageColumn] = value; }
            }

            public global::System.DateTime dtmDateCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionSyncTransaction.dtmDateCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateCreated' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.dtmDateCreatedColumn] = value; }
            }

            public global::System.DateTime dtmDateModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionSyncTransaction.dtmDateModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateModified' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.dtmDateModifiedColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngenmMessageType {
                get {
                    try { return ((int)(this[this.tabletblPensionSyncTransaction.lngenmMessageTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmMessageType' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.lngenmMessageTypeColumn] = value; }
            }

            public string strXMLPath {
                get {
                    try { return ((string)(this[this.tabletblPensionSyncTransaction.strXMLPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strXMLPath' in table 'tblPensionSyncTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPensionSyncTransaction.strXMLPathColumn] = value; }
            }
        }
    }
}
