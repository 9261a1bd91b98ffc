// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstActivity : global::System.Data.DataSet {
        private tblActivityDataTable tabletblActivity;

        public dstActivity() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblActivityDataTable tblActivity { get { return this.tabletblActivity; } }

        public override global::System.Data.DataSet Clone() {
            dstActivity cln = ((dstActivity)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblActivity = ((tblActivityDataTable)(base.Tables["tblActivity"]));
            if ((this.tabletblActivity != null)) {
                this.tabletblActivity.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstActivity";
            this.tabletblActivity = new tblActivityDataTable();
            base.Tables.Add(this.tabletblActivity);
        }

        public partial class tblActivityDataTable : global::System.Data.TypedTableBase<tblActivityRow> {
            private global::System.Data.DataColumn columnlngPKActivity;
            private global::System.Data.DataColumn columnlngFKLUActivityType;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnlngFKCreatedBy;
            private global::System.Data.DataColumn columnlngFKAssignedTo;
            private global::System.Data.DataColumn columnlngFKOwner;
            private global::System.Data.DataColumn columnlngenmAction;
            private global::System.Data.DataColumn columnlngenmProgress;
            private global::System.Data.DataColumn columnlngenmState;
            private global::System.Data.DataColumn columnstrSubject;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columndtmDueDate;
            private global::System.Data.DataColumn columnblnRecurringActivity;
            private global::System.Data.DataColumn columndblEstimatedDuration;
            private global::System.Data.DataColumn columndblActualDuration;
            private global::System.Data.DataColumn columndtmActualStart;
            private global::System.Data.DataColumn columndtmActualEnd;
            private global::System.Data.DataColumn columndtmCreatedOn;
            private global::System.Data.DataColumn columndtmModifiedOn;
            private global::System.Data.DataColumn columnlngFKLUActivityGroup;
            private global::System.Data.DataColumn columnlngenmRecurringType;
            private global::System.Data.DataColumn columnlngenmDayOfWeek;
            private global::System.Data.DataColumn columnlngenmWeekInMonth;
            private global::System.Data.DataColumn columnlngDayInMonth;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columndtmPayslipDate;
            private global::System.Data.DataColumn columnstrTaxYear;
            private global::System.Data.DataColumn columndtmTimeEstimatedDuration;
            private global::System.Data.DataColumn columndtmTimeActualDuration;

            public tblActivityDataTable() {
                this.TableName = "tblActivity";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKActivityColumn { get { return this.columnlngPKActivity; } }
            public global::System.Data.DataColumn lngFKLUActivityTypeColumn { get { return this.columnlngFKLUActivityType; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngFKCreatedByColumn { get { return this.columnlngFKCreatedBy; } }
            public global::System.Data.DataColumn lngFKAssignedToColumn { get { return this.columnlngFKAssignedTo; } }
            public global::System.Data.DataColumn lngFKOwnerColumn { get { return this.columnlngFKOwner; } }
            public global::System.Data.DataColumn lngenmActionColumn { get { return this.columnlngenmAction; } }
            public global::System.Data.DataColumn lngenmProgressColumn { get { return this.columnlngenmProgress; } }
            public global::System.Data.DataColumn lngenmStateColumn { get { return this.columnlngenmState; } }
            public global::System.Data.DataColumn strSubjectColumn { get { return this.columnstrSubject; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn dtmDueDateColumn { get { return this.columndtmDueDate; } }
            public global::System.Data.DataColumn blnRecurringActivityColumn { get { return this.columnblnRecurringActivity; } }
            public global::System.Data.DataColumn dblEstimatedDurationColumn { get { return this.columndblEstimatedDuration; } }
            public global::System.Data.DataColumn dblActualDurationColumn { get { return this.columndblActualDuration; } }
            public global::System.Data.DataColumn dtmActualStartColumn { get { return this.columndtmActualStart; } }
            public global::System.Data.DataColumn dtmActualEndColumn { get { return this.columndtmActualEnd; } }
            public global::System.Data.DataColumn dtmCreatedOnColumn { get { return this.columndtmCreatedOn; } }
            public global::System.Data.DataColumn dtmModifiedOnColumn { get { return this.columndtmModifiedOn; } }
            public global::System.Data.DataColumn lngFKLUActivityGroupColumn { get { return this.columnlngFKLUActivityGroup; } }
            public global::System.Data.DataColumn lngenmRecurringTypeColumn { get { return this.columnlngenmRecurringType; } }
            public global::System.Data.DataColumn lngenmDayOfWeekColumn { get { return this.columnlngenmDayOfWeek; } }
            public global::System.Data.DataColumn lngenmWeekInMonthColumn { get { return this.columnlngenmWeekInMonth; } }
            public global::System.Data.DataColumn lngDayInMonthColumn { get { return this.columnlngDayInMonth; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn dtmPayslipDateColumn { get { return this.columndtmPayslipDate; } }
            public global::System.Data.DataColumn strTaxYearColumn { get { return this.columnstrTaxYear; } }
            public global::System.Data.DataColumn dtmTimeEstimatedDurationColumn { get { return this.columndtmTimeEstimatedDuration; } }
            public global::System.Data.DataColumn dtmTimeActualDurationColumn { get { return this.columndtmTimeActualDuration; } }

            public int Count { get { return this.Rows.Count; } }

            public tblActivityRow this[int index] { get { return ((tblActivityRow)(this.Rows[index])); } }

            public void AddtblActivityRow(tblActivityRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblActivityDataTable cln = ((tblActivityDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblActivityDataTable(); }

            internal void InitVars() {
                this.columnlngPKActivity = base.Columns["lngPKActivity"];
                this.columnlngFKLUActivityType = base.Columns["lngFKLUActivityType"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngFKCreatedBy = base.Columns["lngFKCreatedBy"];
                this.columnlngFKAssignedTo = base.Columns["lngFKAssignedTo"];
                this.columnlngFKOwner = base.Columns["lngFKOwner"];
                this.columnlngenmAction = base.Columns["lngenmAction"];
                this.columnlngenmProgress = base.Columns["lngenmProgress"];
                this.columnlngenmState = base.Columns["lngenmState"];
                this.columnstrSubject = base.Columns["strSubject"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columndtmDueDate = base.Columns["dtmDueDate"];
                this.columnblnRecurringActivity = base.Columns["blnRecurringActivity"];
                this.columndblEstimatedDuration = base.Columns["dblEstimatedDuration"];
                this.columndblActualDuration = base.Columns["dblActualDuration"];
                this.columndtmActualStart = base.Columns["dtmActualStart"];
                this.columndtmActualEnd = base.Columns["dtmActualEnd"];
                this.columndtmCreatedOn = base.Columns["dtmCreatedOn"];
                this.columndtmModifiedOn = base.Columns["dtmModifiedOn"];
                this.columnlngFKLUActivityGroup = base.Columns["lngFKLUActivityGroup"];
                this.columnlngenmRecurringType = base.Columns["lngenmRecurringType"];
                this.columnlngenmDayOfWeek = base.Columns["lngenmDayOfWeek"];
                this.columnlngenmWeekInMonth = base.Columns["lngenmWeekInMonth"];
                this.columnlngDayInMonth = base.Columns["lngDayInMonth"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columndtmPayslipDate = base.Columns["dtmPayslipDate"];
                this.columnstrTaxYear = base.Columns["strTaxYear"];
                this.columndtmTimeEstimatedDuration = base.Columns["dtmTimeEstimatedDuration"];
                this.columndtmTimeActualDuration = base.Columns["dtmTimeActualDuration"];
            }

            private void InitClass() {
                this.columnlngPKActivity = new global::System.Data.DataColumn("lngPKActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKActivity);
                this.columnlngFKLUActivityType = new global::System.Data.DataColumn("lngFKLUActivityType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUActivityType);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngFKCreatedBy = new global::System.Data.DataColumn("lngFKCreatedBy", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCreatedBy);
                this.columnlngFKAssignedTo = new global::System.Data.DataColumn("lngFKAssignedTo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAssignedTo);
                this.columnlngFKOwner = new global::System.Data.DataColumn("lngFKOwner", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKOwner);
                this.columnlngenmAction = new global::System.Data.DataColumn("lngenmAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAction);
                this.columnlngenmProgress = new global::System.Data.DataColumn("lngenmProgress", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProgress);
                this.columnlngenmState = new global::System.Data.DataColumn("lngenmState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmState);
                this.columnstrSubject = new global::System.Data.DataColumn("strSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubject);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columndtmDueDate = new global::System.Data.DataColumn("dtmDueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDueDate);
                this.columnblnRecurringActivity = new global::System.Data.DataColumn("blnRecurringActivity", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRecurringActivity);
                this.columndblEstimatedDuration = new global::System.Data.DataColumn("dblEstimatedDuration", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEstimatedDuration);
                this.columndblActualDuration = new global::System.Data.DataColumn("dblActualDuration", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblActualDuration);
                this.columndtmActualStart = new global::System.Data.DataColumn("dtmActualStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualStart);
                this.columndtmActualEnd = new global::System.Data.DataColumn("dtmActualEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualEnd);
                this.columndtmCreatedOn = new global::System.Data.DataColumn("dtmCreatedOn", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreatedOn);
                this.columndtmModifiedOn = new global::System.Data.DataColumn("dtmModifiedOn", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModifiedOn);
                this.columnlngFKLUActivityGroup = new global::System.Data.DataColumn("lngFKLUActivityGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUActivityGroup);
                this.columnlngenmRecurringType = new global::System.Data.DataColumn("lngenmRecurringType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRecurringType);
                this.columnlngenmDayOfWeek = new global::System.Data.DataColumn("lngenmDayOfWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmDayOfWeek);
                this.columnlngenmWeekInMonth = new global::System.Data.DataColumn("lngenmWeekInMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmWeekInMonth);
                this.columnlngDayInMonth = new global::System.Data.DataColumn("lngDayInMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDayInMonth);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columndtmPayslipDate = new global::System.Data.DataColumn("dtmPayslipDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayslipDate);
                this.columnstrTaxYear = new global::System.Data.DataColumn("strTaxYear", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxYear);
                this.columndtmTimeEstimatedDuration = new global::System.Data.DataColumn("dtmTimeEstimatedDuration", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTimeEstimatedDuration);
                this.columndtmTimeActualDuration = new global::System.Data.DataColumn("dtmTimeActualDuration", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTimeActualDuration);
            }

            public tblActivityRow NewtblActivityRow() { return ((tblActivityRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblActivityRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblActivityRow); }
        }

        public partial class tblActivityRow : global::System.Data.DataRow {
            private tblActivityDataTable tabletblActivity;

            internal tblActivityRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblActivity = ((tblActivityDataTable)(this.Table)); }

            public int lngPKActivity {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngPKActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKActivity' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngPKActivityColumn] = value; }
            }

            public int lngFKLUActivityType {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngFKLUActivityTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUActivityType' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngFKLUActivityTypeColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKCreatedBy {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngFKCreatedByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCreatedBy' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngFKCreatedByColumn] = value; }
            }

            public int lngFKAssignedTo {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngFKAssignedToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAssignedTo' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngFKAssignedToColumn] = value; }
            }

            public int lngFKOwner {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngFKOwnerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKOwner' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngFKOwnerColumn] = value; }
            }

            public int lngenmAction {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngenmActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAction' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngenmActionColumn] = value; }
            }

            public int lngenmProgress {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngenmProgressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProgress' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngenmProgressColumn] = value; }
            }

            public int lngenmState {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngenmStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmState' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngenmStateColumn] = value; }
            }

            public string strSubject {
                get {
                    try { return ((string)(this[this.tabletblActivity.strSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubject' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.strSubjectColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblActivity.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.strDescriptionColumn] = value; }
            }

            public global::System.DateTime dtmDueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmDueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDueDate' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmDueDateColumn] = value; }
            }

            public bool blnRecurringActivity {
                get {
                    try { return ((bool)(this[this.tabletblActivity.blnRecurringActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRecurringActivity' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.blnRecurringActivityColumn] = value; }
            }

            public double dblEstimatedDuration {
                get {
                    try { return ((double)(this[this.tabletblActivity.dblEstimatedDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEstimatedDuration' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dblEstimatedDurationColumn] = value; }
            }

            public double dblActualDuration {
                get {
                    try { return ((double)(this[this.tabletblActivity.dblActualDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblActualDuration' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dblActualDurationColumn] = value; }
            }

            public global::System.DateTime dtmActualStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmActualStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualStart' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmActualStartColumn] = value; }
            }

            public global::System.DateTime dtmActualEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmActualEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualEnd' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmActualEndColumn] = value; }
            }

            public global::System.DateTime dtmCreatedOn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmCreatedOnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreatedOn' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmCreatedOnColumn] = value; }
            }

            public global::System.DateTime dtmModifiedOn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmModifiedOnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModifiedOn' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmModifiedOnColumn] = value; }
            }

            public int lngFKLUActivityGroup {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngFKLUActivityGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUActivityGroup' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngFKLUActivityGroupColumn] = value; }
            }

            public int lngenmRecurringType {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngenmRecurringTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecurringType' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngenmRecurringTypeColumn] = value; }
            }

            public int lngenmDayOfWeek {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngenmDayOfWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmDayOfWeek' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngenmDayOfWeekColumn] = value; }
            }

            public int lngenmWeekInMonth {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngenmWeekInMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmWeekInMonth' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngenmWeekInMonthColumn] = value; }
            }

            public int lngDayInMonth {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngDayInMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDayInMonth' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngDayInMonthColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tabletblActivity.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.lngPayWMColumn] = value; }
            }

            public global::System.DateTime dtmPayslipDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayslipDate' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmPayslipDateColumn] = value; }
            }

            public string strTaxYear {
                get {
                    try { return ((string)(this[this.tabletblActivity.strTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxYear' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.strTaxYearColumn] = value; }
            }

            public global::System.DateTime dtmTimeEstimatedDuration {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmTimeEstimatedDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTimeEstimatedDuration' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmTimeEstimatedDurationColumn] = value; }
            }

            public global::System.DateTime dtmTimeActualDuration {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivity.dtmTimeActualDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTimeActualDuration' in table 'tblActivity' is DBNull.", e); }
                }
                set { this[this.tabletblActivity.dtmTimeActualDurationColumn] = value; }
            }
        }
    }
}
