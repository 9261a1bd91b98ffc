// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxActivities : global::System.Data.DataSet {
        private vwActivitiesDataTable tablevwActivities;

        public dstxActivities() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwActivitiesDataTable vwActivities { get { return this.tablevwActivities; } }

        public override global::System.Data.DataSet Clone() {
            dstxActivities cln = ((dstxActivities)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwActivities = ((vwActivitiesDataTable)(base.Tables["vwActivities"]));
            if ((this.tablevwActivities != null)) {
                this.tablevwActivities.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxActivities";
            this.tablevwActivities = new vwActivitiesDataTable();
            base.Tables.Add(this.tablevwActivities);
        }

        public partial class vwActivitiesDataTable : global::System.Data.TypedTableBase<vwActivitiesRow> {
            private global::System.Data.DataColumn columnlngPKActivity;
            private global::System.Data.DataColumn columnlngFKAssignedTo;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnlngenmAction;
            private global::System.Data.DataColumn columnstrRegarding;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columnlngPKCompanyActivity;
            private global::System.Data.DataColumn columndtmDueDate;
            private global::System.Data.DataColumn columnstrSubject;
            private global::System.Data.DataColumn columnlngPKSectionActivity;
            private global::System.Data.DataColumn columnstrWarning;
            private global::System.Data.DataColumn columnlngenmState;
            private global::System.Data.DataColumn columnlngPKSection;
            private global::System.Data.DataColumn columnlngenmProgress;
            private global::System.Data.DataColumn columnstrAssignedTo;
            private global::System.Data.DataColumn columnstrOwner;
            private global::System.Data.DataColumn columnstrActivityTypeName;
            private global::System.Data.DataColumn columndtmActualStart;
            private global::System.Data.DataColumn columndtmActualEnd;
            private global::System.Data.DataColumn columndblActualDuration;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columndtmTimeEstimatedDuration;
            private global::System.Data.DataColumn columndblEstimatedDuration;

            public vwActivitiesDataTable() {
                this.TableName = "vwActivities";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKActivityColumn { get { return this.columnlngPKActivity; } }
            public global::System.Data.DataColumn lngFKAssignedToColumn { get { return this.columnlngFKAssignedTo; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn lngenmActionColumn { get { return this.columnlngenmAction; } }
            public global::System.Data.DataColumn strRegardingColumn { get { return this.columnstrRegarding; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn lngPKCompanyActivityColumn { get { return this.columnlngPKCompanyActivity; } }
            public global::System.Data.DataColumn dtmDueDateColumn { get { return this.columndtmDueDate; } }
            public global::System.Data.DataColumn strSubjectColumn { get { return this.columnstrSubject; } }
            public global::System.Data.DataColumn lngPKSectionActivityColumn { get { return this.columnlngPKSectionActivity; } }
            public global::System.Data.DataColumn strWarningColumn { get { return this.columnstrWarning; } }
            public global::System.Data.DataColumn lngenmStateColumn { get { return this.columnlngenmState; } }
            public global::System.Data.DataColumn lngPKSectionColumn { get { return this.columnlngPKSection; } }
            public global::System.Data.DataColumn lngenmProgressColumn { get { return this.columnlngenmProgress; } }
            public global::System.Data.DataColumn strAssignedToColumn { get { return this.columnstrAssignedTo; } }
            public global::System.Data.DataColumn strOwnerColumn { get { return this.columnstrOwner; } }
            public global::System.Data.DataColumn strActivityTypeNameColumn { get { return this.columnstrActivityTypeName; } }
            public global::System.Data.DataColumn dtmActualStartColumn { get { return this.columndtmActualStart; } }
            public global::System.Data.DataColumn dtmActualEndColumn { get { return this.columndtmActualEnd; } }
            public global::System.Data.DataColumn dblActualDurationColumn { get { return this.columndblActualDuration; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn dtmTimeEstimatedDurationColumn { get { return this.columndtmTimeEstimatedDuration; } }
            public global::System.Data.DataColumn dblEstimatedDurationColumn { get { return this.columndblEstimatedDuration; } }

            public int Count { get { return this.Rows.Count; } }

            public vwActivitiesRow this[int index] { get { return ((vwActivitiesRow)(this.Rows[index])); } }

            public void AddvwActivitiesRow(vwActivitiesRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwActivitiesDataTable cln = ((vwActivitiesDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwActivitiesDataTable(); }

            internal void InitVars() {
                this.columnlngPKActivity = base.Columns["lngPKActivity"];
                this.columnlngFKAssignedTo = base.Columns["lngFKAssignedTo"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnlngenmAction = base.Columns["lngenmAction"];
                this.columnstrRegarding = base.Columns["strRegarding"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columnlngPKCompanyActivity = base.Columns["lngPKCompanyActivity"];
                this.columndtmDueDate = base.Columns["dtmDueDate"];
                this.columnstrSubject = base.Columns["strSubject"];
                this.columnlngPKSectionActivity = base.Columns["lngPKSectionActivity"];
                this.columnstrWarning = base.Columns["strWarning"];
                this.columnlngenmState = base.Columns["lngenmState"];
                this.columnlngPKSection = base.Columns["lngPKSection"];
                this.columnlngenmProgress = base.Columns["lngenmProgress"];
                this.columnstrAssignedTo = base.Columns["strAssignedTo"];
                this.columnstrOwner = base.Columns["strOwner"];
                this.columnstrActivityTypeName = base.Columns["strActivityTypeName"];
                this.columndtmActualStart = base.Columns["dtmActualStart"];
                this.columndtmActualEnd = base.Columns["dtmActualEnd"];
                this.columndblActualDuration = base.Columns["dblActualDuration"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columndtmTimeEstimatedDuration = base.Columns["dtmTimeEstimatedDuration"];
                this.columndblEstimatedDuration = base.Columns["dblEstimatedDuration"];
            }

            private void InitClass() {
                this.columnlngPKActivity = new global::System.Data.DataColumn("lngPKActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKActivity);
                this.columnlngFKAssignedTo = new global::System.Data.DataColumn("lngFKAssignedTo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAssignedTo);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnlngenmAction = new global::System.Data.DataColumn("lngenmAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAction);
                this.columnstrRegarding = new global::System.Data.DataColumn("strRegarding", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegarding);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columnlngPKCompanyActivity = new global::System.Data.DataColumn("lngPKCompanyActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyActivity);
                this.columndtmDueDate = new global::System.Data.DataColumn("dtmDueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDueDate);
                this.columnstrSubject = new global::System.Data.DataColumn("strSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubject);
                this.columnlngPKSectionActivity = new global::System.Data.DataColumn("lngPKSectionActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSectionActivity);
                this.columnstrWarning = new global::System.Data.DataColumn("strWarning", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWarning);
                this.columnlngenmState = new global::System.Data.DataColumn("lngenmState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmState);
                this.columnlngPKSection = new global::System.Data.DataColumn("lngPKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSection);
                this.columnlngenmProgress = new global::System.Data.DataColumn("lngenmProgress", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProgress);
                this.columnstrAssignedTo = new global::System.Data.DataColumn("strAssignedTo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAssignedTo);
                this.columnstrOwner = new global::System.Data.DataColumn("strOwner", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOwner);
                this.columnstrActivityTypeName = new global::System.Data.DataColumn("strActivityTypeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrActivityTypeName);
                this.columndtmActualStart = new global::System.Data.DataColumn("dtmActualStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualStart);
                this.columndtmActualEnd = new global::System.Data.DataColumn("dtmActualEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualEnd);
                this.columndblActualDuration = new global::System.Data.DataColumn("dblActualDuration", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblActualDuration);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columndtmTimeEstimatedDuration = new global::System.Data.DataColumn("dtmTimeEstimatedDuration", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTimeEstimatedDuration);
                this.columndblEstimatedDuration = new global::System.Data.DataColumn("dblEstimatedDuration", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEstimatedDuration);
            }

            public vwActivitiesRow NewvwActivitiesRow() { return ((vwActivitiesRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwActivitiesRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwActivitiesRow); }
        }

        public partial class vwActivitiesRow : global::System.Data.DataRow {
            private vwActivitiesDataTable tablevwActivities;

            internal vwActivitiesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwActivities = ((vwActivitiesDataTable)(this.Table)); }

            public int lngPKActivity {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngPKActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKActivity' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngPKActivityColumn] = value; }
            }

            public int lngFKAssignedTo {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngFKAssignedToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAssignedTo' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngFKAssignedToColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngPKCompanyColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwActivities.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strCompanyNameColumn] = value; }
            }

            public int lngenmAction {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngenmActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAction' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngenmActionColumn] = value; }
            }

            public string strRegarding {
                get {
                    try { return ((string)(this[this.tablevwActivities.strRegardingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegarding' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strRegardingColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablevwActivities.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strPayFrequencyColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngPayWMColumn] = value; }
            }

            public int lngPKCompanyActivity {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngPKCompanyActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyActivity' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngPKCompanyActivityColumn] = value; }
            }

            public global::System.DateTime dtmDueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwActivities.dtmDueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDueDate' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.dtmDueDateColumn] = value; }
            }

            public string strSubject {
                get {
                    try { return ((string)(this[this.tablevwActivities.strSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubject' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strSubjectColumn] = value; }
            }

            public int lngPKSectionActivity {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngPKSectionActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSectionActivity' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngPKSectionActivityColumn] = value; }
            }

            public string strWarning {
                get {
                    try { return ((string)(this[this.tablevwActivities.strWarningColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWarning' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strWarningColumn] = value; }
            }

            public int lngenmState {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngenmStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmState' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngenmStateColumn] = value; }
            }

            public int lngPKSection {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngPKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSection' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngPKSectionColumn] = value; }
            }

            public int lngenmProgress {
                get {
                    try { return ((int)(this[this.tablevwActivities.lngenmProgressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProgress' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.lngenmProgressColumn] = value; }
            }

            public string strAssignedTo {
                get {
                    try { return ((string)(this[this.tablevwActivities.strAssignedToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAssignedTo' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strAssignedToColumn] = value; }
            }

            public string strOwner {
                get {
                    try { return ((string)(this[this.tablevwActivities.strOwnerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOwner' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strOwnerColumn] = value; }
            }

            public string strActivityTypeName {
                get {
                    try { return ((string)(this[this.tablevwActivities.strActivityTypeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strActivityTypeName' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strActivityTypeNameColumn] = value; }
            }

            public global::System.DateTime dtmActualStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwActivities.dtmActualStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualStart' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.dtmActualStartColumn] = value; }
            }

            public global::System.DateTime dtmActualEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwActivities.dtmActualEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualEnd' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.dtmActualEndColumn] = value; }
            }

            public double dblActualDuration {
                get {
                    try { return ((double)(this[this.tablevwActivities.dblActualDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblActualDuration' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.dblActualDurationColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tablevwActivities.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.strDescriptionColumn] = value; }
            }

            public global::System.DateTime dtmTimeEstimatedDuration {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwActivities.dtmTimeEstimatedDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTimeEstimatedDuration' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.dtmTimeEstimatedDurationColumn] = value; }
            }

            public double dblEstimatedDuration {
                get {
                    try { return ((double)(this[this.tablevwActivities.dblEstimatedDurationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEstimatedDuration' in table 'vwActivities' is DBNull.", e); }
                }
                set { this[this.tablevwActivities.dblEstimatedDurationColumn] = value; }
            }
        }
    }
}
