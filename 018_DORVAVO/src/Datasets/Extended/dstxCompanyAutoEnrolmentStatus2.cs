// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyAutoEnrolmentStatus2 : global::System.Data.DataSet {
        private vwCompanyAutoEnrolmentStatus2DataTable tablevwCompanyAutoEnrolmentStatus2;

        public dstxCompanyAutoEnrolmentStatus2() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyAutoEnrolmentStatus2DataTable vwCompanyAutoEnrolmentStatus2 { get { return this.tablevwCompanyAutoEnrolmentStatus2; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyAutoEnrolmentStatus2 cln = ((dstxCompanyAutoEnrolmentStatus2)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyAutoEnrolmentStatus2 = ((vwCompanyAutoEnrolmentStatus2DataTable)(base.Tables["vwCompanyAutoEnrolmentStatus2"]));
            if ((this.tablevwCompanyAutoEnrolmentStatus2 != null)) {
                this.tablevwCompanyAutoEnrolmentStatus2.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyAutoEnrolmentStatus2";
            this.tablevwCompanyAutoEnrolmentStatus2 = new vwCompanyAutoEnrolmentStatus2DataTable();
            base.Tables.Add(this.tablevwCompanyAutoEnrolmentStatus2);
        }

        public partial class vwCompanyAutoEnrolmentStatus2DataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentStatus2Row> {
            private global::System.Data.DataColumn columnlngFKSection;
            private global::System.Data.DataColumn columndtmDutyStart;
            private global::System.Data.DataColumn columnintChecklistTasksCompleted;
            private global::System.Data.DataColumn columnstrBeneficiary;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnblnAllowTalmevikToAssessWorkers;

            public vwCompanyAutoEnrolmentStatus2DataTable() {
                this.TableName = "vwCompanyAutoEnrolmentStatus2";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn dtmDutyStartColumn { get { return this.columndtmDutyStart; } }
            public global::System.Data.DataColumn intChecklistTasksCompletedColumn { get { return this.columnintChecklistTasksCompleted; } }
            public global::System.Data.DataColumn strBeneficiaryColumn { get { return this.columnstrBeneficiary; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn blnAllowTalmevikToAssessWorkersColumn { get { return this.columnblnAllowTalmevikToAssessWorkers; } }

            public int Count { get { return this.Rows.Count; } }

            public vwCompanyAutoEnrolmentStatus2Row this[int index] { get { return ((vwCompanyAutoEnrolmentStatus2Row)(this.Rows[index])); } }

            public void AddvwCompanyAutoEnrolmentStatus2Row(vwCompanyAutoEnrolmentStatus2Row row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyAutoEnrolmentStatus2DataTable cln = ((vwCompanyAutoEnrolmentStatus2DataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyAutoEnrolmentStatus2DataTable(); }

            internal void InitVars() {
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columndtmDutyStart = base.Columns["dtmDutyStart"];
                this.columnintChecklistTasksCompleted = base.Columns["intChecklistTasksCompleted"];
                this.columnstrBeneficiary = base.Columns["strBeneficiary"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnblnAllowTalmevikToAssessWorkers = base.Columns["blnAllowTalmevikToAssessWorkers"];
            }

            private void InitClass() {
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columndtmDutyStart = new global::System.Data.DataColumn("dtmDutyStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDutyStart);
                this.columnintChecklistTasksCompleted = new global::System.Data.DataColumn("intChecklistTasksCompleted", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnintChecklistTasksCompleted);
                this.columnstrBeneficiary = new global::System.Data.DataColumn("strBeneficiary", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiary);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnblnAllowTalmevikToAssessWorkers = new global::System.Data.DataColumn("blnAllowTalmevikToAssessWorkers", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAllowTalmevikToAssessWorkers);
            }

            public vwCompanyAutoEnrolmentStatus2Row NewvwCompanyAutoEnrolmentStatus2Row() { return ((vwCompanyAutoEnrolmentStatus2Row)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyAutoEnrolmentStatus2Row(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyAutoEnrolmentStatus2Row); }
        }

        public partial class vwCompanyAutoEnrolmentStatus2Row : global::System.Data.DataRow {
            private vwCompanyAutoEnrolmentStatus2DataTable tablevwCompanyAutoEnrolmentStatus2;

            internal vwCompanyAutoEnrolmentStatus2Row(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyAutoEnrolmentStatus2 = ((vwCompanyAutoEnrolmentStatus2DataTable)(this.Table)); }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwCompanyAutoEnrolmentStatus2.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwCompanyAutoEnrolmentStatus2' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyAutoEnrolmentStatus2.lngFKSectionColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwCompanyAutoEnrolmentStatus2.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'vwCompanyAutoEnrolmentStatus2' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyAutoEnrolmentStatus2.dtmDutyStartColumn] = value; }
            }

            public int intChecklistTasksCompleted {
                get {
                    try { return ((int)(this[this.tablevwCompanyAutoEnrolmentStatus2.intChecklistTasksCompletedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'intChecklistTasksCompleted' in table 'vwCompanyAutoEnrolmentStatus2' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyAutoEnrolmentStatus2.intChecklistTasksCompletedColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwCompanyAutoEnrolmentStatus2.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwCompanyAutoEnrolmentStatus2' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyAutoEnrolmentStatus2.strBeneficiaryColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwCompanyAutoEnrolmentStatus2.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwCompanyAutoEnrolmentStatus2' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyAutoEnrolmentStatus2.strCompanyNameColumn] = value; }
            }

            public bool blnAllowTalmevikToAssessWorkers {
                get {
                    try { return ((bool)(this[this.tablevwCompanyAutoEnrolmentStatus2.blnAllowTalmevikToAssessWorkersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAllowTalmevikToAssessWorkers' in table 'vwCompanyAutoEnrolmentStatus2' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyAutoEnrolmentStatus2.blnAllowTalmevikToAssessWorkersColumn] = value; }
            }
        }
    }
}
