// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeSharedPL : global::System.Data.DataSet {
        private tblEmployeeSharedPLDataTable tabletblEmployeeSharedPL;

        public dstEmployeeSharedPL() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeSharedPLDataTable tblEmployeeSharedPL { get { return this.tabletblEmployeeSharedPL; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeSharedPL cln = ((dstEmployeeSharedPL)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeSharedPL = ((tblEmployeeSharedPLDataTable)(base.Tables["tblEmployeeSharedPL"]));
            if ((this.tabletblEmployeeSharedPL != null)) {
                this.tabletblEmployeeSharedPL.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeSharedPL";
            this.tabletblEmployeeSharedPL = new tblEmployeeSharedPLDataTable();
            base.Tables.Add(this.tabletblEmployeeSharedPL);
        }

        public partial class tblEmployeeSharedPLDataTable : global::System.Data.TypedTableBase<tblEmployeeSharedPLRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeSharedPL;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKPartnerDetails;
            private global::System.Data.DataColumn columndtmDOBorAdoptionCertIssued;
            private global::System.Data.DataColumn columnblnAdoption;
            private global::System.Data.DataColumn columndtmExpectedDateofBirthOrAdoption;
            private global::System.Data.DataColumn columndtmActualDateofBirthOrAdoption;
            private global::System.Data.DataColumn columndtmLeaveStartDate;
            private global::System.Data.DataColumn columndtmLeaveStopDate;
            private global::System.Data.DataColumn columnblnDeclarationProvided;
            private global::System.Data.DataColumn columnlngBasicPayAdjustmentType;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columndblLELOfCurrentTaxYear;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnstrFPSStatus;

            public tblEmployeeSharedPLDataTable() {
                this.TableName = "tblEmployeeSharedPL";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeSharedPLColumn { get { return this.columnlngPKEmployeeSharedPL; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKPartnerDetailsColumn { get { return this.columnlngFKPartnerDetails; } }
            public global::System.Data.DataColumn dtmDOBorAdoptionCertIssuedColumn { get { return this.columndtmDOBorAdoptionCertIssued; } }
            public global::System.Data.DataColumn blnAdoptionColumn { get { return this.columnblnAdoption; } }
            public global::System.Data.DataColumn dtmExpectedDateofBirthOrAdoptionColumn { get { return this.columndtmExpectedDateofBirthOrAdoption; } }
            public global::System.Data.DataColumn dtmActualDateofBirthOrAdoptionColumn { get { return this.columndtmActualDateofBirthOrAdoption; } }
            public global::System.Data.DataColumn dtmLeaveStartDateColumn { get { return this.columndtmLeaveStartDate; } }
            public global::System.Data.DataColumn dtmLeaveStopDateColumn { get { return this.columndtmLeaveStopDate; } }
            public global::System.Data.DataColumn blnDeclarationProvidedColumn { get { return this.columnblnDeclarationProvided; } }
            public global::System.Data.DataColumn lngBasicPayAdjustmentTypeColumn { get { return this.columnlngBasicPayAdjustmentType; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn dblLELOfCurrentTaxYearColumn { get { return this.columndblLELOfCurrentTaxYear; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn strFPSStatusColumn { get { return this.columnstrFPSStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeSharedPLRow this[int index] { get { return ((tblEmployeeSharedPLRow)(this.Rows[index])); } }

            public void AddtblEmployeeSharedPLRow(tblEmployeeSharedPLRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeSharedPLDataTable cln = ((tblEmployeeSharedPLDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeSharedPLDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeSharedPL = base.Columns["lngPKEmployeeSharedPL"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKPartnerDetails = base.Columns["lngFKPartnerDetails"];
                this.columndtmDOBorAdoptionCertIssued = base.Columns["dtmDOBorAdoptionCertIssued"];
                this.columnblnAdoption = base.Columns["blnAdoption"];
                this.columndtmExpectedDateofBirthOrAdoption = base.Columns["dtmExpectedDateofBirthOrAdoption"];
                this.columndtmActualDateofBirthOrAdoption = base.Columns["dtmActualDateofBirthOrAdoption"];
                this.columndtmLeaveStartDate = base.Columns["dtmLeaveStartDate"];
                this.columndtmLeaveStopDate = base.Columns["dtmLeaveStopDate"];
                this.columnblnDeclarationProvided = base.Columns["blnDeclarationProvided"];
                this.columnlngBasicPayAdjustmentType = base.Columns["lngBasicPayAdjustmentType"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columndblLELOfCurrentTaxYear = base.Columns["dblLELOfCurrentTaxYear"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnstrFPSStatus = base.Columns["strFPSStatus"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeSharedPL = new global::System.Data.DataColumn("lngPKEmployeeSharedPL", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeSharedPL);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKPartnerDetails = new global::System.Data.DataColumn("lngFKPartnerDetails", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPartnerDetails);
                this.columndtmDOBorAdoptionCertIssued = new global::System.Data.DataColumn("dtmDOBorAdoptionCertIssued", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDOBorAdoptionCertIssued);
                this.columnblnAdoption = new global::System.Data.DataColumn("blnAdoption", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdoption);
                this.columndtmExpectedDateofBirthOrAdoption = new global::System.Data.DataColumn("dtmExpectedDateofBirthOrAdoption", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedDateofBirthOrAdoption);
                this.columndtmActualDateofBirthOrAdoption = new global::System.Data.DataColumn("dtmActualDateofBirthOrAdoption", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualDateofBirthOrAdoption);
                this.columndtmLeaveStartDate = new global::System.Data.DataColumn("dtmLeaveStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLeaveStartDate);
                this.columndtmLeaveStopDate = new global::System.Data.DataColumn("dtmLeaveStopDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLeaveStopDate);
                this.columnblnDeclarationProvided = new global::System.Data.DataColumn("blnDeclarationProvided", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeclarationProvided);
                this.columnlngBasicPayAdjustmentType = new global::System.Data.DataColumn("lngBasicPayAdjustmentType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicPayAdjustmentType);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columndblLELOfCurrentTaxYear = new global::System.Data.DataColumn("dblLELOfCurrentTaxYear", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELOfCurrentTaxYear);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columnstrFPSStatus = new global::System.Data.DataColumn("strFPSStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFPSStatus);
            }

            public tblEmployeeSharedPLRow NewtblEmployeeSharedPLRow() { return ((tblEmployeeSharedPLRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeSharedPLRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeSharedPLRow); }
        }

        public partial class tblEmployeeSharedPLRow : global::System.Data.DataRow {
            private tblEmployeeSharedPLDataTable tabletblEmployeeSharedPL;

            internal tblEmployeeSharedPLRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeSharedPL = ((tblEmployeeSharedPLDataTable)(this.Table)); }

            public int lngPKEmployeeSharedPL {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSharedPL.lngPKEmployeeSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeSharedPL' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.lngPKEmployeeSharedPLColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSharedPL.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.lngFKEmployeeColumn] = value; }
            }

            public int lngFKPartnerDetails {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSharedPL.lngFKPartnerDetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPartnerDetails' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.lngFKPartnerDetailsColumn] = value; }
            }

            public global::System.DateTime dtmDOBorAdoptionCertIssued {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSharedPL.dtmDOBorAdoptionCertIssuedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOBorAdoptionCertIssued' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dtmDOBorAdoptionCertIssuedColumn] = value; }
            }

            public bool blnAdoption {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSharedPL.blnAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdoption' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.blnAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmExpectedDateofBirthOrAdoption {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSharedPL.dtmExpectedDateofBirthOrAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedDateofBirthOrAdoption' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dtmExpectedDateofBirthOrAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmActualDateofBirthOrAdoption {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSharedPL.dtmActualDateofBirthOrAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualDateofBirthOrAdoption' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dtmActualDateofBirthOrAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmLeaveStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSharedPL.dtmLeaveStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveStartDate' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dtmLeaveStartDateColumn] = value; }
            }

            public global::System.DateTime dtmLeaveStopDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSharedPL.dtmLeaveStopDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveStopDate' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dtmLeaveStopDateColumn] = value; }
            }

            public bool blnDeclarationProvided {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSharedPL.blnDeclarationProvidedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeclarationProvided' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.blnDeclarationProvidedColumn] = value; }
            }

            public int lngBasicPayAdjustmentType {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSharedPL.lngBasicPayAdjustmentTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicPayAdjustmentType' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.lngBasicPayAdjustmentTypeColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSharedPL.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dblAverageWeeklyEarningsColumn] = value; }
            }

            public double dblLELOfCurrentTaxYear {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSharedPL.dblLELOfCurrentTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELOfCurrentTaxYear' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.dblLELOfCurrentTaxYearColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSharedPL.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.lngFKRTILogColumn] = value; }
            }

            public string strFPSStatus {
                get {
                    try { return ((string)(this[this.tabletblEmployeeSharedPL.strFPSStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFPSStatus' in table 'tblEmployeeSharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSharedPL.strFPSStatusColumn] = value; }
            }
        }
    }
}
