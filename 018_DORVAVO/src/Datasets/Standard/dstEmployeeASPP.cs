// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeASPP : global::System.Data.DataSet {
        private tblEmployeeASPPDataTable tabletblEmployeeASPP;

        public dstEmployeeASPP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeASPPDataTable tblEmployeeASPP { get { return this.tabletblEmployeeASPP; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeASPP cln = ((dstEmployeeASPP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeASPP = ((tblEmployeeASPPDataTable)(base.Tables["tblEmployeeASPP"]));
            if ((this.tabletblEmployeeASPP != null)) {
                this.tabletblEmployeeASPP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeASPP";
            this.tabletblEmployeeASPP = new tblEmployeeASPPDataTable();
            base.Tables.Add(this.tabletblEmployeeASPP);
        }

        public partial class tblEmployeeASPPDataTable : global::System.Data.TypedTableBase<tblEmployeeASPPRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeASPP;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndtmDOBorAdoptionCertIssued;
            private global::System.Data.DataColumn columnblnAdoption;
            private global::System.Data.DataColumn columndtmExpectedDateofBirthOrAdoption;
            private global::System.Data.DataColumn columndtmActualDateofBirthOrAdoption;
            private global::System.Data.DataColumn columndtmLeaveStartDate;
            private global::System.Data.DataColumn columndtmLeaveStopDate;
            private global::System.Data.DataColumn columnblnSelfCertSlipProvided;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columndtmSMPStartDate;
            private global::System.Data.DataColumn columndtmReturnToWorkDate;
            private global::System.Data.DataColumn columnstrEmployersCompanyName;
            private global::System.Data.DataColumn columnstrEmployerAddress1;
            private global::System.Data.DataColumn columnstrEmployerAddress2;
            private global::System.Data.DataColumn columnstrEmployerAddress3;
            private global::System.Data.DataColumn columnstrEmployerAddress4;
            private global::System.Data.DataColumn columnblnDeceased;
            private global::System.Data.DataColumn columndtmDateOfDeath;
            private global::System.Data.DataColumn columnlngBasicPayAdjustmentType;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columndblLELOfCurrentTaxYear;
            private global::System.Data.DataColumn columnstrPostCode;
            private global::System.Data.DataColumn columnstrEmployerPostCode;
            private global::System.Data.DataColumn columnlngLatestWeekNo;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnstrFPSStatus;

            public tblEmployeeASPPDataTable() {
                this.TableName = "tblEmployeeASPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeASPPColumn { get { return this.columnlngPKEmployeeASPP; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn dtmDOBorAdoptionCertIssuedColumn { get { return this.columndtmDOBorAdoptionCertIssued; } }
            public global::System.Data.DataColumn blnAdoptionColumn { get { return this.columnblnAdoption; } }
            public global::System.Data.DataColumn dtmExpectedDateofBirthOrAdoptionColumn { get { return this.columndtmExpectedDateofBirthOrAdoption; } }
            public global::System.Data.DataColumn dtmActualDateofBirthOrAdoptionColumn { get { return this.columndtmActualDateofBirthOrAdoption; } }
            public global::System.Data.DataColumn dtmLeaveStartDateColumn { get { return this.columndtmLeaveStartDate; } }
            public global::System.Data.DataColumn dtmLeaveStopDateColumn { get { return this.columndtmLeaveStopDate; } }
            public global::System.Data.DataColumn blnSelfCertSlipProvidedColumn { get { return this.columnblnSelfCertSlipProvided; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn dtmSMPStartDateColumn { get { return this.columndtmSMPStartDate; } }
            public global::System.Data.DataColumn dtmReturnToWorkDateColumn { get { return this.columndtmReturnToWorkDate; } }
            public global::System.Data.DataColumn strEmployersCompanyNameColumn { get { return this.columnstrEmployersCompanyName; } }
            public global::System.Data.DataColumn strEmployerAddress1Column { get { return this.columnstrEmployerAddress1; } }
            public global::System.Data.DataColumn strEmployerAddress2Column { get { return this.columnstrEmployerAddress2; } }
            public global::System.Data.DataColumn strEmployerAddress3Column { get { return this.columnstrEmployerAddress3; } }
            public global::System.Data.DataColumn strEmployerAddress4Column { get { return this.columnstrEmployerAddress4; } }
            public global::System.Data.DataColumn blnDeceasedColumn { get { return this.columnblnDeceased; } }
            public global::System.Data.DataColumn dtmDateOfDeathColumn { get { return this.columndtmDateOfDeath; } }
            public global::System.Data.DataColumn lngBasicPayAdjustmentTypeColumn { get { return this.columnlngBasicPayAdjustmentType; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn dblLELOfCurrentTaxYearColumn { get { return this.columndblLELOfCurrentTaxYear; } }
            public global::System.Data.DataColumn strPostCodeColumn { get { return this.columnstrPostCode; } }
            public global::System.Data.DataColumn strEmployerPostCodeColumn { get { return this.columnstrEmployerPostCode; } }
            public global::System.Data.DataColumn lngLatestWeekNoColumn { get { return this.columnlngLatestWeekNo; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn strFPSStatusColumn { get { return this.columnstrFPSStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeASPPRow this[int index] { get { return ((tblEmployeeASPPRow)(this.Rows[index])); } }

            public void AddtblEmployeeASPPRow(tblEmployeeASPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeASPPDataTable cln = ((tblEmployeeASPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeASPPDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeASPP = base.Columns["lngPKEmployeeASPP"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndtmDOBorAdoptionCertIssued = base.Columns["dtmDOBorAdoptionCertIssued"];
                this.columnblnAdoption = base.Columns["blnAdoption"];
                this.columndtmExpectedDateofBirthOrAdoption = base.Columns["dtmExpectedDateofBirthOrAdoption"];
                this.columndtmActualDateofBirthOrAdoption = base.Columns["dtmActualDateofBirthOrAdoption"];
                this.columndtmLeaveStartDate = base.Columns["dtmLeaveStartDate"];
                this.columndtmLeaveStopDate = base.Columns["dtmLeaveStopDate"];
                this.columnblnSelfCertSlipProvided = base.Columns["blnSelfCertSlipProvided"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columndtmSMPStartDate = base.Columns["dtmSMPStartDate"];
                this.columndtmReturnToWorkDate = base.Columns["dtmReturnToWorkDate"];
                this.columnstrEmployersCompanyName = base.Columns["strEmployersCompanyName"];
                this.columnstrEmployerAddress1 = base.Columns["strEmployerAddress1"];
                this.columnstrEmployerAddress2 = base.Columns["strEmployerAddress2"];
                this.columnstrEmployerAddress3 = base.Columns["strEmployerAddress3"];
                this.columnstrEmployerAddress4 = base.Columns["strEmployerAddress4"];
                this.columnblnDeceased = base.Columns["blnDeceased"];
                this.columndtmDateOfDeath = base.Columns["dtmDateOfDeath"];
                this.columnlngBasicPayAdjustmentType = base.Columns["lngBasicPayAdjustmentType"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columndblLELOfCurrentTaxYear = base.Columns["dblLELOfCurrentTaxYear"];
                this.columnstrPostCode = base.Columns["strPostCode"];
                this.columnstrEmployerPostCode = base.Columns["strEmployerPostCode"];
                this.columnlngLatestWeekNo = base.Columns["lngLatestWeekNo"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnstrFPSStatus = base.Columns["strFPSStatus"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeASPP = new global::System.Data.DataColumn("lngPKEmployeeASPP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeASPP);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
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
                this.columnblnSelfCertSlipProvided = new global::System.Data.DataColumn("blnSelfCertSlipProvided", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSelfCertSlipProvided);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columndtmSMPStartDate = new global::System.Data.DataColumn("dtmSMPStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSMPStartDate);
                this.columndtmReturnToWorkDate = new global::System.Data.DataColumn("dtmReturnToWorkDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmReturnToWorkDate);
                this.columnstrEmployersCompanyName = new global::System.Data.DataColumn("strEmployersCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployersCompanyName);
                this.columnstrEmployerAddress1 = new global::System.Data.DataColumn("strEmployerAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress1);
                this.columnstrEmployerAddress2 = new global::System.Data.DataColumn("strEmployerAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress2);
                this.columnstrEmployerAddress3 = new global::System.Data.DataColumn("strEmployerAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress3);
                this.columnstrEmployerAddress4 = new global::System.Data.DataColumn("strEmployerAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress4);
                this.columnblnDeceased = new global::System.Data.DataColumn("blnDeceased", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeceased);
                this.columndtmDateOfDeath = new global::System.Data.DataColumn("dtmDateOfDeath", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateOfDeath);
                this.columnlngBasicPayAdjustmentType = new global::System.Data.DataColumn("lngBasicPayAdjustmentType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicPayAdjustmentType);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columndblLELOfCurrentTaxYear = new global::System.Data.DataColumn("dblLELOfCurrentTaxYear", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELOfCurrentTaxYear);
                this.columnstrPostCode = new global::System.Data.DataColumn("strPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostCode);
                this.columnstrEmployerPostCode = new global::System.Data.DataColumn("strEmployerPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerPostCode);
                this.columnlngLatestWeekNo = new global::System.Data.DataColumn("lngLatestWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLatestWeekNo);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columnstrFPSStatus = new global::System.Data.DataColumn("strFPSStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFPSStatus);
            }

            public tblEmployeeASPPRow NewtblEmployeeASPPRow() { return ((tblEmployeeASPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeASPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeASPPRow); }
        }

        public partial class tblEmployeeASPPRow : global::System.Data.DataRow {
            private tblEmployeeASPPDataTable tabletblEmployeeASPP;

            internal tblEmployeeASPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeASPP = ((tblEmployeeASPPDataTable)(this.Table)); }

            public int lngPKEmployeeASPP {
                get {
                    try { return ((int)(this[this.tabletblEmployeeASPP.lngPKEmployeeASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeASPP' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.lngPKEmployeeASPPColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeASPP.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.lngFKEmployeeColumn] = value; }
            }

            public global::System.DateTime dtmDOBorAdoptionCertIssued {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmDOBorAdoptionCertIssuedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOBorAdoptionCertIssued' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmDOBorAdoptionCertIssuedColumn] = value; }
            }

            public bool blnAdoption {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeASPP.blnAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdoption' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.blnAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmExpectedDateofBirthOrAdoption {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmExpectedDateofBirthOrAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedDateofBirthOrAdoption' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmExpectedDateofBirthOrAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmActualDateofBirthOrAdoption {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmActualDateofBirthOrAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualDateofBirthOrAdoption' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmActualDateofBirthOrAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmLeaveStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmLeaveStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveStartDate' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmLeaveStartDateColumn] = value; }
            }

            public global::System.DateTime dtmLeaveStopDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmLeaveStopDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveStopDate' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmLeaveStopDateColumn] = value; }
            }

            public bool blnSelfCertSlipProvided {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeASPP.blnSelfCertSlipProvidedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSelfCertSlipProvided' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.blnSelfCertSlipProvidedColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strForenamesColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strAddress4Column] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strNINumberColumn] = value; }
            }

            public global::System.DateTime dtmSMPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmSMPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSMPStartDate' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmSMPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmReturnToWorkDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmReturnToWorkDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmReturnToWorkDate' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmReturnToWorkDateColumn] = value; }
            }

            public string strEmployersCompanyName {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strEmployersCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployersCompanyName' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strEmployersCompanyNameColumn] = value; }
            }

            public string strEmployerAddress1 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strEmployerAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress1' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strEmployerAddress1Column] = value; }
            }

            public string strEmployerAddress2 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strEmployerAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress2' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strEmployerAddress2Column] = value; }
            }

            public string strEmployerAddress3 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strEmployerAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress3' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strEmployerAddress3Column] = value; }
            }

            public string strEmployerAddress4 {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strEmployerAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress4' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strEmployerAddress4Column] = value; }
            }

            public bool blnDeceased {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeASPP.blnDeceasedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeceased' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.blnDeceasedColumn] = value; }
            }

            public global::System.DateTime dtmDateOfDeath {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeASPP.dtmDateOfDeathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateOfDeath' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dtmDateOfDeathColumn] = value; }
            }

            public int lngBasicPayAdjustmentType {
                get {
                    try { return ((int)(this[this.tabletblEmployeeASPP.lngBasicPayAdjustmentTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicPayAdjustmentType' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.lngBasicPayAdjustmentTypeColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeASPP.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dblAverageWeeklyEarningsColumn] = value; }
            }

            public double dblLELOfCurrentTaxYear {
                get {
                    try { return ((double)(this[this.tabletblEmployeeASPP.dblLELOfCurrentTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELOfCurrentTaxYear' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.dblLELOfCurrentTaxYearColumn] = value; }
            }

            public string strPostCode {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostCode' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strPostCodeColumn] = value; }
            }

            public string strEmployerPostCode {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strEmployerPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerPostCode' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strEmployerPostCodeColumn] = value; }
            }

            public int lngLatestWeekNo {
                get {
                    try { return ((int)(this[this.tabletblEmployeeASPP.lngLatestWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLatestWeekNo' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.lngLatestWeekNoColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblEmployeeASPP.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.lngFKRTILogColumn] = value; }
            }

            public string strFPSStatus {
                get {
                    try { return ((string)(this[this.tabletblEmployeeASPP.strFPSStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFPSStatus' in table 'tblEmployeeASPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeASPP.strFPSStatusColumn] = value; }
            }
        }
    }
}
