// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAutoEnrolHistory : global::System.Data.DataSet {
        private tblAutoEnrolHistoryDataTable tabletblAutoEnrolHistory;

        public dstAutoEnrolHistory() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAutoEnrolHistoryDataTable tblAutoEnrolHistory { get { return this.tabletblAutoEnrolHistory; } }

        public override global::System.Data.DataSet Clone() {
            dstAutoEnrolHistory cln = ((dstAutoEnrolHistory)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAutoEnrolHistory = ((tblAutoEnrolHistoryDataTable)(base.Tables["tblAutoEnrolHistory"]));
            if ((this.tabletblAutoEnrolHistory != null)) {
                this.tabletblAutoEnrolHistory.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAutoEnrolHistory";
            this.tabletblAutoEnrolHistory = new tblAutoEnrolHistoryDataTable();
            base.Tables.Add(this.tabletblAutoEnrolHistory);
        }

        public partial class tblAutoEnrolHistoryDataTable : global::System.Data.TypedTableBase<tblAutoEnrolHistoryRow> {
            private global::System.Data.DataColumn columnlngPKAutoEnrolHistory;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKpay;
            private global::System.Data.DataColumn columndtmTypeDate;
            private global::System.Data.DataColumn columnlngAutoEnrolType;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columndtmModified;
            private global::System.Data.DataColumn columnblnSixteenthBDayLetters;
            private global::System.Data.DataColumn columndtmPertinentDate;
            private global::System.Data.DataColumn columnlngenmLetterStatus;
            private global::System.Data.DataColumn columnlngenmSubmissionMethod;
            private global::System.Data.DataColumn columndtmSubmissionSent;
            private global::System.Data.DataColumn columndtmLetterSent;
            private global::System.Data.DataColumn columnlngenmSubmissionStatus;

            public tblAutoEnrolHistoryDataTable() {
                this.TableName = "tblAutoEnrolHistory";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAutoEnrolHistoryColumn { get { return this.columnlngPKAutoEnrolHistory; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKpayColumn { get { return this.columnlngFKpay; } }
            public global::System.Data.DataColumn dtmTypeDateColumn { get { return this.columndtmTypeDate; } }
            public global::System.Data.DataColumn lngAutoEnrolTypeColumn { get { return this.columnlngAutoEnrolType; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn dtmModifiedColumn { get { return this.columndtmModified; } }
            public global::System.Data.DataColumn blnSixteenthBDayLettersColumn { get { return this.columnblnSixteenthBDayLetters; } }
            public global::System.Data.DataColumn dtmPertinentDateColumn { get { return this.columndtmPertinentDate; } }
            public global::System.Data.DataColumn lngenmLetterStatusColumn { get { return this.columnlngenmLetterStatus; } }
            public global::System.Data.DataColumn lngenmSubmissionMethodColumn { get { return this.columnlngenmSubmissionMethod; } }
            public global::System.Data.DataColumn dtmSubmissionSentColumn { get { return this.columndtmSubmissionSent; } }
            public global::System.Data.DataColumn dtmLetterSentColumn { get { return this.columndtmLetterSent; } }
            public global::System.Data.DataColumn lngenmSubmissionStatusColumn { get { return this.columnlngenmSubmissionStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAutoEnrolHistoryRow this[int index] { get { return ((tblAutoEnrolHistoryRow)(this.Rows[index])); } }

            public void AddtblAutoEnrolHistoryRow(tblAutoEnrolHistoryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAutoEnrolHistoryDataTable cln = ((tblAutoEnrolHistoryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAutoEnrolHistoryDataTable(); }

            internal void InitVars() {
                this.columnlngPKAutoEnrolHistory = base.Columns["lngPKAutoEnrolHistory"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKpay = base.Columns["lngFKpay"];
                this.columndtmTypeDate = base.Columns["dtmTypeDate"];
                this.columnlngAutoEnrolType = base.Columns["lngAutoEnrolType"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columndtmModified = base.Columns["dtmModified"];
                this.columnblnSixteenthBDayLetters = base.Columns["blnSixteenthBDayLetters"];
                this.columndtmPertinentDate = base.Columns["dtmPertinentDate"];
                this.columnlngenmLetterStatus = base.Columns["lngenmLetterStatus"];
                this.columnlngenmSubmissionMethod = base.Columns["lngenmSubmissionMethod"];
                this.columndtmSubmissionSent = base.Columns["dtmSubmissionSent"];
                this.columndtmLetterSent = base.Columns["dtmLetterSent"];
                this.columnlngenmSubmissionStatus = base.Columns["lngenmSubmissionStatus"];
            }

            private void InitClass() {
                this.columnlngPKAutoEnrolHistory = new global::System.Data.DataColumn("lngPKAutoEnrolHistory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAutoEnrolHistory);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKpay = new global::System.Data.DataColumn("lngFKpay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKpay);
                this.columndtmTypeDate = new global::System.Data.DataColumn("dtmTypeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTypeDate);
                this.columnlngAutoEnrolType = new global::System.Data.DataColumn("lngAutoEnrolType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoEnrolType);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columndtmModified = new global::System.Data.DataColumn("dtmModified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModified);
                this.columnblnSixteenthBDayLetters = new global::System.Data.DataColumn("blnSixteenthBDayLetters", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSixteenthBDayLetters);
                this.columndtmPertinentDate = new global::System.Data.DataColumn("dtmPertinentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPertinentDate);
                this.columnlngenmLetterStatus = new global::System.Data.DataColumn("lngenmLetterStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmLetterStatus);
                this.columnlngenmSubmissionMethod = new global::System.Data.DataColumn("lngenmSubmissionMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmSubmissionMethod);
                this.columndtmSubmissionSent = new global::System.Data.DataColumn("dtmSubmissionSent", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSubmissionSent);
                this.columndtmLetterSent = new global::System.Data.DataColumn("dtmLetterSent", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLetterSent);
                this.columnlngenmSubmissionStatus = new global::System.Data.DataColumn("lngenmSubmissionStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmSubmissionStatus);
            }

            public tblAutoEnrolHistoryRow NewtblAutoEnrolHistoryRow() { return ((tblAutoEnrolHistoryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAutoEnrolHistoryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAutoEnrolHistoryRow); }
        }

        public partial class tblAutoEnrolHistoryRow : global::System.Data.DataRow {
            private tblAutoEnrolHistoryDataTable tabletblAutoEnrolHistory;

            internal tblAutoEnrolHistoryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAutoEnrolHistory = ((tblAutoEnrolHistoryDataTable)(this.Table)); }

            public int lngPKAutoEnrolHistory {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngPKAutoEnrolHistoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAutoEnrolHistory' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngPKAutoEnrolHistoryColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngFKEmployeeColumn] = value; }
            }

            public int lngFKpay {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngFKpayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKpay' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngFKpayColumn] = value; }
            }

            public global::System.DateTime dtmTypeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAutoEnrolHistory.dtmTypeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTypeDate' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.dtmTypeDateColumn] = value; }
            }

            public int lngAutoEnrolType {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngAutoEnrolTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoEnrolType' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngAutoEnrolTypeColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAutoEnrolHistory.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAutoEnrolHistory.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.dtmModifiedColumn] = value; }
            }

            public bool blnSixteenthBDayLetters {
                get {
                    try { return ((bool)(this[this.tabletblAutoEnrolHistory.blnSixteenthBDayLettersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSixteenthBDayLetters' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.blnSixteenthBDayLettersColumn] = value; }
            }

            public global::System.DateTime dtmPertinentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAutoEnrolHistory.dtmPertinentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPertinentDate' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.dtmPertinentDateColumn] = value; }
            }

            public int lngenmLetterStatus {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngenmLetterStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmLetterStatus' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngenmLetterStatusColumn] = value; }
            }

            public int lngenmSubmissionMethod {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngenmSubmissionMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmSubmissionMethod' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngenmSubmissionMethodColumn] = value; }
            }

            public global::System.DateTime dtmSubmissionSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAutoEnrolHistory.dtmSubmissionSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSubmissionSent' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.dtmSubmissionSentColumn] = value; }
            }

            public global::System.DateTime dtmLetterSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAutoEnrolHistory.dtmLetterSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLetterSent' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.dtmLetterSentColumn] = value; }
            }

            public int lngenmSubmissionStatus {
                get {
                    try { return ((int)(this[this.tabletblAutoEnrolHistory.lngenmSubmissionStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmSubmissionStatus' in table 'tblAutoEnrolHistory' is DBNull.", e); }
                }
                set { this[this.tabletblAutoEnrolHistory.lngenmSubmissionStatusColumn] = value; }
            }
        }
    }
}
