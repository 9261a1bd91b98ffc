// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeAbsence : global::System.Data.DataSet {
        private tblEmployeeAbsenceDataTable tabletblEmployeeAbsence;

        public dstEmployeeAbsence() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeAbsenceDataTable tblEmployeeAbsence { get { return this.tabletblEmployeeAbsence; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeAbsence cln = ((dstEmployeeAbsence)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeAbsence = ((tblEmployeeAbsenceDataTable)(base.Tables["tblEmployeeAbsence"]));
            if ((this.tabletblEmployeeAbsence != null)) {
                this.tabletblEmployeeAbsence.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeAbsence";
            this.tabletblEmployeeAbsence = new tblEmployeeAbsenceDataTable();
            base.Tables.Add(this.tabletblEmployeeAbsence);
        }

        public partial class tblEmployeeAbsenceDataTable : global::System.Data.TypedTableBase<tblEmployeeAbsenceRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeAbsence;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngenmAbsenceType;
            private global::System.Data.DataColumn columndtmAbsenceStartDate;
            private global::System.Data.DataColumn columndtmAbsenceEndDate;
            private global::System.Data.DataColumn columnlngAbsenceHoursTaken;
            private global::System.Data.DataColumn columnlngAbsenceDaysTaken;
            private global::System.Data.DataColumn columnstrAbsenceDescription;
            private global::System.Data.DataColumn columnblnPartnerClaimingSHPP;
            private global::System.Data.DataColumn columndblERPensionContributionBeforeStatutoryLeave;
            private global::System.Data.DataColumn columnblnERPensionPercentageBeforeStatutoryLeave;

            public tblEmployeeAbsenceDataTable() {
                this.TableName = "tblEmployeeAbsence";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeAbsenceColumn { get { return this.columnlngPKEmployeeAbsence; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngenmAbsenceTypeColumn { get { return this.columnlngenmAbsenceType; } }
            public global::System.Data.DataColumn dtmAbsenceStartDateColumn { get { return this.columndtmAbsenceStartDate; } }
            public global::System.Data.DataColumn dtmAbsenceEndDateColumn { get { return this.columndtmAbsenceEndDate; } }
            public global::System.Data.DataColumn lngAbsenceHoursTakenColumn { get { return this.columnlngAbsenceHoursTaken; } }
            public global::System.Data.DataColumn lngAbsenceDaysTakenColumn { get { return this.columnlngAbsenceDaysTaken; } }
            public global::System.Data.DataColumn strAbsenceDescriptionColumn { get { return this.columnstrAbsenceDescription; } }
            public global::System.Data.DataColumn blnPartnerClaimingSHPPColumn { get { return this.columnblnPartnerClaimingSHPP; } }
            public global::System.Data.DataColumn dblERPensionContributionBeforeStatutoryLeaveColumn { get { return this.columndblERPensionContributionBeforeStatutoryLeave; } }
            public global::System.Data.DataColumn blnERPensionPercentageBeforeStatutoryLeaveColumn { get { return this.columnblnERPensionPercentageBeforeStatutoryLeave; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeAbsenceRow this[int index] { get { return ((tblEmployeeAbsenceRow)(this.Rows[index])); } }

            public void AddtblEmployeeAbsenceRow(tblEmployeeAbsenceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeAbsenceDataTable cln = ((tblEmployeeAbsenceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeAbsenceDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeAbsence = base.Columns["lngPKEmployeeAbsence"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngenmAbsenceType = base.Columns["lngenmAbsenceType"];
                this.columndtmAbsenceStartDate = base.Columns["dtmAbsenceStartDate"];
                this.columndtmAbsenceEndDate = base.Columns["dtmAbsenceEndDate"];
                this.columnlngAbsenceHoursTaken = base.Columns["lngAbsenceHoursTaken"];
                this.columnlngAbsenceDaysTaken = base.Columns["lngAbsenceDaysTaken"];
                this.columnstrAbsenceDescription = base.Columns["strAbsenceDescription"];
                this.columnblnPartnerClaimingSHPP = base.Columns["blnPartnerClaimingSHPP"];
                this.columndblERPensionContributionBeforeStatutoryLeave = base.Columns["dblERPensionContributionBeforeStatutoryLeave"];
                this.columnblnERPensionPercentageBeforeStatutoryLeave = base.Columns["blnERPensionPercentageBeforeStatutoryLeave"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeAbsence = new global::System.Data.DataColumn("lngPKEmployeeAbsence", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeAbsence);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngenmAbsenceType = new global::System.Data.DataColumn("lngenmAbsenceType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAbsenceType);
                this.columndtmAbsenceStartDate = new global::System.Data.DataColumn("dtmAbsenceStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAbsenceStartDate);
                this.columndtmAbsenceEndDate = new global::System.Data.DataColumn("dtmAbsenceEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAbsenceEndDate);
                this.columnlngAbsenceHoursTaken = new global::System.Data.DataColumn("lngAbsenceHoursTaken", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAbsenceHoursTaken);
                this.columnlngAbsenceDaysTaken = new global::System.Data.DataColumn("lngAbsenceDaysTaken", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAbsenceDaysTaken);
                this.columnstrAbsenceDescription = new global::System.Data.DataColumn("strAbsenceDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAbsenceDescription);
                this.columnblnPartnerClaimingSHPP = new global::System.Data.DataColumn("blnPartnerClaimingSHPP", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPartnerClaimingSHPP);
                this.columndblERPensionContributionBeforeStatutoryLeave = new global::System.Data.DataColumn("dblERPensionContributionBeforeStatutoryLeave", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblERPensionContributionBeforeStatutoryLeave);
                this.columnblnERPensionPercentageBeforeStatutoryLeave = new global::System.Data.DataColumn("blnERPensionPercentageBeforeStatutoryLeave", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnERPensionPercentageBeforeStatutoryLeave);
            }

            public tblEmployeeAbsenceRow NewtblEmployeeAbsenceRow() { return ((tblEmployeeAbsenceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeAbsenceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeAbsenceRow); }
        }

        public partial class tblEmployeeAbsenceRow : global::System.Data.DataRow {
            private tblEmployeeAbsenceDataTable tabletblEmployeeAbsence;

            internal tblEmployeeAbsenceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeAbsence = ((tblEmployeeAbsenceDataTable)(this.Table)); }

            public int lngPKEmployeeAbsence {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAbsence.lngPKEmployeeAbsenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeAbsence' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.lngPKEmployeeAbsenceColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAbsence.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.lngFKEmployeeColumn] = value; }
            }

            public int lngenmAbsenceType {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAbsence.lngenmAbsenceTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAbsenceType' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.lngenmAbsenceTypeColumn] = value; }
            }

            public global::System.DateTime dtmAbsenceStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAbsence.dtmAbsenceStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAbsenceStartDate' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.dtmAbsenceStartDateColumn] = value; }
            }

            public global::System.DateTime dtmAbsenceEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAbsence.dtmAbsenceEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAbsenceEndDate' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.dtmAbsenceEndDateColumn] = value; }
            }

            public int lngAbsenceHoursTaken {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAbsence.lngAbsenceHoursTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAbsenceHoursTaken' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.lngAbsenceHoursTakenColumn] = value; }
            }

            public int lngAbsenceDaysTaken {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAbsence.lngAbsenceDaysTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAbsenceDaysTaken' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.lngAbsenceDaysTakenColumn] = value; }
            }

            public string strAbsenceDescription {
                get {
                    try { return ((string)(this[this.tabletblEmployeeAbsence.strAbsenceDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAbsenceDescription' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.strAbsenceDescriptionColumn] = value; }
            }

            public bool blnPartnerClaimingSHPP {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAbsence.blnPartnerClaimingSHPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPartnerClaimingSHPP' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.blnPartnerClaimingSHPPColumn] = value; }
            }

            public double dblERPensionContributionBeforeStatutoryLeave {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeaveColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblERPensionContributionBeforeStatutoryLeave' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeaveColumn] = value; }
            }

            public bool blnERPensionPercentageBeforeStatutoryLeave {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeaveColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnERPensionPercentageBeforeStatutoryLeave' in table 'tblEmployeeAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeaveColumn] = value; }
            }
        }
    }
}
