// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstRTILog : global::System.Data.DataSet {
        private tblRTILogDataTable tabletblRTILog;

        public dstRTILog() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblRTILogDataTable tblRTILog { get { return this.tabletblRTILog; } }

        public override global::System.Data.DataSet Clone() {
            dstRTILog cln = ((dstRTILog)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblRTILog = ((tblRTILogDataTable)(base.Tables["tblRTILog"]));
            if ((this.tabletblRTILog != null)) {
                this.tabletblRTILog.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstRTILog";
            this.tabletblRTILog = new tblRTILogDataTable();
            base.Tables.Add(this.tabletblRTILog);
        }

        public partial class tblRTILogDataTable : global::System.Data.TypedTableBase<tblRTILogRow> {
            private global::System.Data.DataColumn columnlngPKRTILog;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKDivision;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnlngFKLocation;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnstrRTIMessageType;
            private global::System.Data.DataColumn columndtmDateCreated;
            private global::System.Data.DataColumn columndtmDateSubmitted;
            private global::System.Data.DataColumn columndtmDateResponseReceived;
            private global::System.Data.DataColumn columnlngStartPeriod;
            private global::System.Data.DataColumn columnlngEndPeriod;
            private global::System.Data.DataColumn columnstrStatus;
            private global::System.Data.DataColumn columnstrErrorMessage;
            private global::System.Data.DataColumn columnstrRTICorrelationID;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnstrPKsOfCompaniesWithSameTaxRef;
            private global::System.Data.DataColumn columndblFPSYTDTax;
            private global::System.Data.DataColumn columndblFPSYTDStudentLoan;
            private global::System.Data.DataColumn columndblFPSYTDErNI;
            private global::System.Data.DataColumn columndblFPSYTDEeNI;
            private global::System.Data.DataColumn columndblFPSYTDLiability;
            private global::System.Data.DataColumn columndblFPSTPTax;
            private global::System.Data.DataColumn columndblFPSTPStudentLoan;
            private global::System.Data.DataColumn columndblFPSTPErNI;
            private global::System.Data.DataColumn columndblFPSTPEeNI;
            private global::System.Data.DataColumn columndblFPSTPLiability;
            private global::System.Data.DataColumn columndblEPSCISDedn;
            private global::System.Data.DataColumn columndblEPSNICHol;
            private global::System.Data.DataColumn columndblEPSTotalRecovery;
            private global::System.Data.DataColumn columndblEPSTotalCompensation;
            private global::System.Data.DataColumn columndtmInactivityFromDate;
            private global::System.Data.DataColumn columndtmInactivityToDate;
            private global::System.Data.DataColumn columnblnDeclarationsSubmitted;

            public tblRTILogDataTable() {
                this.TableName = "tblRTILog";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKRTILogColumn { get { return this.columnlngPKRTILog; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKDivisionColumn { get { return this.columnlngFKDivision; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn lngFKLocationColumn { get { return this.columnlngFKLocation; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn strRTIMessageTypeColumn { get { return this.columnstrRTIMessageType; } }
            public global::System.Data.DataColumn dtmDateCreatedColumn { get { return this.columndtmDateCreated; } }
            public global::System.Data.DataColumn dtmDateSubmittedColumn { get { return this.columndtmDateSubmitted; } }
            public global::System.Data.DataColumn dtmDateResponseReceivedColumn { get { return this.columndtmDateResponseReceived; } }
            public global::System.Data.DataColumn lngStartPeriodColumn { get { return this.columnlngStartPeriod; } }
            public global::System.Data.DataColumn lngEndPeriodColumn { get { return this.columnlngEndPeriod; } }
            public global::System.Data.DataColumn strStatusColumn { get { return this.columnstrStatus; } }
            public global::System.Data.DataColumn strErrorMessageColumn { get { return this.columnstrErrorMessage; } }
            public global::System.Data.DataColumn strRTICorrelationIDColumn { get { return this.columnstrRTICorrelationID; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn strPKsOfCompaniesWithSameTaxRefColumn { get { return this.columnstrPKsOfCompaniesWithSameTaxRef; } }
            public global::System.Data.DataColumn dblFPSYTDTaxColumn { get { return this.columndblFPSYTDTax; } }
            public global::System.Data.DataColumn dblFPSYTDStudentLoanColumn { get { return this.columndblFPSYTDStudentLoan; } }
            public global::System.Data.DataColumn dblFPSYTDErNIColumn { get { return this.columndblFPSYTDErNI; } }
            public global::System.Data.DataColumn dblFPSYTDEeNIColumn { get { return this.columndblFPSYTDEeNI; } }
            public global::System.Data.DataColumn dblFPSYTDLiabilityColumn { get { return this.columndblFPSYTDLiability; } }
            public global::System.Data.DataColumn dblFPSTPTaxColumn { get { return this.columndblFPSTPTax; } }
            public global::System.Data.DataColumn dblFPSTPStudentLoanColumn { get { return this.columndblFPSTPStudentLoan; } }
            public global::System.Data.DataColumn dblFPSTPErNIColumn { get { return this.columndblFPSTPErNI; } }
            public global::System.Data.DataColumn dblFPSTPEeNIColumn { get { return this.columndblFPSTPEeNI; } }
            public global::System.Data.DataColumn dblFPSTPLiabilityColumn { get { return this.columndblFPSTPLiability; } }
            public global::System.Data.DataColumn dblEPSCISDednColumn { get { return this.columndblEPSCISDedn; } }
            public global::System.Data.DataColumn dblEPSNICHolColumn { get { return this.columndblEPSNICHol; } }
            public global::System.Data.DataColumn dblEPSTotalRecoveryColumn { get { return this.columndblEPSTotalRecovery; } }
            public global::System.Data.DataColumn dblEPSTotalCompensationColumn { get { return this.columndblEPSTotalCompensation; } }
            public global::System.Data.DataColumn dtmInactivityFromDateColumn { get { return this.columndtmInactivityFromDate; } }
            public global::System.Data.DataColumn dtmInactivityToDateColumn { get { return this.columndtmInactivityToDate; } }
            public global::System.Data.DataColumn blnDeclarationsSubmittedColumn { get { return this.columnblnDeclarationsSubmitted; } }

            public int Count { get { return this.Rows.Count; } }

            public tblRTILogRow this[int index] { get { return ((tblRTILogRow)(this.Rows[index])); } }

            public void AddtblRTILogRow(tblRTILogRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblRTILogDataTable cln = ((tblRTILogDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblRTILogDataTable(); }

            internal void InitVars() {
                this.columnlngPKRTILog = base.Columns["lngPKRTILog"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnstrRTIMessageType = base.Columns["strRTIMessageType"];
                this.columndtmDateCreated = base.Columns["dtmDateCreated"];
                this.columndtmDateSubmitted = base.Columns["dtmDateSubmitted"];
                this.columndtmDateResponseReceived = base.Columns["dtmDateResponseReceived"];
                this.columnlngStartPeriod = base.Columns["lngStartPeriod"];
                this.columnlngEndPeriod = base.Columns["lngEndPeriod"];
                this.columnstrStatus = base.Columns["strStatus"];
                this.columnstrErrorMessage = base.Columns["strErrorMessage"];
                this.columnstrRTICorrelationID = base.Columns["strRTICorrelationID"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnstrPKsOfCompaniesWithSameTaxRef = base.Columns["strPKsOfCompaniesWithSameTaxRef"];
                this.columndblFPSYTDTax = base.Columns["dblFPSYTDTax"];
                this.columndblFPSYTDStudentLoan = base.Columns["dblFPSYTDStudentLoan"];
                this.columndblFPSYTDErNI = base.Columns["dblFPSYTDErNI"];
                this.columndblFPSYTDEeNI = base.Columns["dblFPSYTDEeNI"];
                this.columndblFPSYTDLiability = base.Columns["dblFPSYTDLiability"];
                this.columndblFPSTPTax = base.Columns["dblFPSTPTax"];
                this.columndblFPSTPStudentLoan = base.Columns["dblFPSTPStudentLoan"];
                this.columndblFPSTPErNI = base.Columns["dblFPSTPErNI"];
                this.columndblFPSTPEeNI = base.Columns["dblFPSTPEeNI"];
                this.columndblFPSTPLiability = base.Columns["dblFPSTPLiability"];
                this.columndblEPSCISDedn = base.Columns["dblEPSCISDedn"];
                this.columndblEPSNICHol = base.Columns["dblEPSNICHol"];
                this.columndblEPSTotalRecovery = base.Columns["dblEPSTotalRecovery"];
                this.columndblEPSTotalCompensation = base.Columns["dblEPSTotalCompensation"];
                this.columndtmInactivityFromDate = base.Columns["dtmInactivityFromDate"];
                this.columndtmInactivityToDate = base.Columns["dtmInactivityToDate"];
                this.columnblnDeclarationsSubmitted = base.Columns["blnDeclarationsSubmitted"];
            }

            private void InitClass() {
                this.columnlngPKRTILog = new global::System.Data.DataColumn("lngPKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKRTILog);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKDivision = new global::System.Data.DataColumn("lngFKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDivision);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columnlngFKLocation = new global::System.Data.DataColumn("lngFKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLocation);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnstrRTIMessageType = new global::System.Data.DataColumn("strRTIMessageType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRTIMessageType);
                this.columndtmDateCreated = new global::System.Data.DataColumn("dtmDateCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateCreated);
                this.columndtmDateSubmitted = new global::System.Data.DataColumn("dtmDateSubmitted", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateSubmitted);
                this.columndtmDateResponseReceived = new global::System.Data.DataColumn("dtmDateResponseReceived", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateResponseReceived);
                this.columnlngStartPeriod = new global::System.Data.DataColumn("lngStartPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngStartPeriod);
                this.columnlngEndPeriod = new global::System.Data.DataColumn("lngEndPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEndPeriod);
                this.columnstrStatus = new global::System.Data.DataColumn("strStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStatus);
                this.columnstrErrorMessage = new global::System.Data.DataColumn("strErrorMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorMessage);
                this.columnstrRTICorrelationID = new global::System.Data.DataColumn("strRTICorrelationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRTICorrelationID);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnstrPKsOfCompaniesWithSameTaxRef = new global::System.Data.DataColumn("strPKsOfCompaniesWithSameTaxRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPKsOfCompaniesWithSameTaxRef);
                this.columndblFPSYTDTax = new global::System.Data.DataColumn("dblFPSYTDTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSYTDTax);
                this.columndblFPSYTDStudentLoan = new global::System.Data.DataColumn("dblFPSYTDStudentLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSYTDStudentLoan);
                this.columndblFPSYTDErNI = new global::System.Data.DataColumn("dblFPSYTDErNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSYTDErNI);
                this.columndblFPSYTDEeNI = new global::System.Data.DataColumn("dblFPSYTDEeNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSYTDEeNI);
                this.columndblFPSYTDLiability = new global::System.Data.DataColumn("dblFPSYTDLiability", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSYTDLiability);
                this.columndblFPSTPTax = new global::System.Data.DataColumn("dblFPSTPTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSTPTax);
                this.columndblFPSTPStudentLoan = new global::System.Data.DataColumn("dblFPSTPStudentLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSTPStudentLoan);
                this.columndblFPSTPErNI = new global::System.Data.DataColumn("dblFPSTPErNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSTPErNI);
                this.columndblFPSTPEeNI = new global::System.Data.DataColumn("dblFPSTPEeNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSTPEeNI);
                this.columndblFPSTPLiability = new global::System.Data.DataColumn("dblFPSTPLiability", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFPSTPLiability);
                this.columndblEPSCISDedn = new global::System.Data.DataColumn("dblEPSCISDedn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEPSCISDedn);
                this.columndblEPSNICHol = new global::System.Data.DataColumn("dblEPSNICHol", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEPSNICHol);
                this.columndblEPSTotalRecovery = new global::System.Data.DataColumn("dblEPSTotalRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEPSTotalRecovery);
                this.columndblEPSTotalCompensation = new global::System.Data.DataColumn("dblEPSTotalCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEPSTotalCompensation);
                this.columndtmInactivityFromDate = new global::System.Data.DataColumn("dtmInactivityFromDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmInactivityFromDate);
                this.columndtmInactivityToDate = new global::System.Data.DataColumn("dtmInactivityToDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmInactivityToDate);
                this.columnblnDeclarationsSubmitted = new global::System.Data.DataColumn("blnDeclarationsSubmitted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeclarationsSubmitted);
            }

            public tblRTILogRow NewtblRTILogRow() { return ((tblRTILogRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblRTILogRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblRTILogRow); }
        }

        public partial class tblRTILogRow : global::System.Data.DataRow {
            private tblRTILogDataTable tabletblRTILog;

            internal tblRTILogRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblRTILog = ((tblRTILogDataTable)(this.Table)); }

            public int lngPKRTILog {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngPKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKRTILog' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngPKRTILogColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngFKCompanyColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngFKLocationColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngFKEmployeeColumn] = value; }
            }

            public string strRTIMessageType {
                get {
                    try { return ((string)(this[this.tabletblRTILog.strRTIMessageTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRTIMessageType' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.strRTIMessageTypeColumn] = value; }
            }

            public global::System.DateTime dtmDateCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblRTILog.dtmDateCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateCreated' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dtmDateCreatedColumn] = value; }
            }

            public global::System.DateTime dtmDateSubmitted {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblRTILog.dtmDateSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateSubmitted' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dtmDateSubmittedColumn] = value; }
            }

            public global::System.DateTime dtmDateResponseReceived {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblRTILog.dtmDateResponseReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateResponseReceived' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dtmDateResponseReceivedColumn] = value; }
            }

            public int lngStartPeriod {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngStartPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStartPeriod' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngStartPeriodColumn] = value; }
            }

            public int lngEndPeriod {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngEndPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEndPeriod' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngEndPeriodColumn] = value; }
            }

            public string strStatus {
                get {
                    try { return ((string)(this[this.tabletblRTILog.strStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStatus' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.strStatusColumn] = value; }
            }

            public string strErrorMessage {
                get {
                    try { return ((string)(this[this.tabletblRTILog.strErrorMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorMessage' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.strErrorMessageColumn] = value; }
            }

            public string strRTICorrelationID {
                get {
                    try { return ((string)(this[this.tabletblRTILog.strRTICorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRTICorrelationID' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.strRTICorrelationIDColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblRTILog.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.lngFKLUPayFrequencyColumn] = value; }
            }

            public string strPKsOfCompaniesWithSameTaxRef {
                get {
                    try { return ((string)(this[this.tabletblRTILog.strPKsOfCompaniesWithSameTaxRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPKsOfCompaniesWithSameTaxRef' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.strPKsOfCompaniesWithSameTaxRefColumn] = value; }
            }

            public double dblFPSYTDTax {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSYTDTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSYTDTax' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSYTDTaxColumn] = value; }
            }

            public double dblFPSYTDStudentLoan {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSYTDStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSYTDStudentLoan' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSYTDStudentLoanColumn] = value; }
            }

            public double dblFPSYTDErNI {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSYTDErNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSYTDErNI' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSYTDErNIColumn] = value; }
            }

            public double dblFPSYTDEeNI {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSYTDEeNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSYTDEeNI' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSYTDEeNIColumn] = value; }
            }

            public double dblFPSYTDLiability {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSYTDLiabilityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSYTDLiability' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSYTDLiabilityColumn] = value; }
            }

            public double dblFPSTPTax {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSTPTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSTPTax' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSTPTaxColumn] = value; }
            }

            public double dblFPSTPStudentLoan {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSTPStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSTPStudentLoan' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSTPStudentLoanColumn] = value; }
            }

            public double dblFPSTPErNI {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSTPErNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSTPErNI' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSTPErNIColumn] = value; }
            }

            public double dblFPSTPEeNI {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSTPEeNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSTPEeNI' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSTPEeNIColumn] = value; }
            }

            public double dblFPSTPLiability {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblFPSTPLiabilityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFPSTPLiability' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblFPSTPLiabilityColumn] = value; }
            }

            public double dblEPSCISDedn {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblEPSCISDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEPSCISDedn' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblEPSCISDednColumn] = value; }
            }

            public double dblEPSNICHol {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblEPSNICHolColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEPSNICHol' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblEPSNICHolColumn] = value; }
            }

            public double dblEPSTotalRecovery {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblEPSTotalRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEPSTotalRecovery' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblEPSTotalRecoveryColumn] = value; }
            }

            public double dblEPSTotalCompensation {
                get {
                    try { return ((double)(this[this.tabletblRTILog.dblEPSTotalCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEPSTotalCompensation' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dblEPSTotalCompensationColumn] = value; }
            }

            public global::System.DateTime dtmInactivityFromDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblRTILog.dtmInactivityFromDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmInactivityFromDate' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dtmInactivityFromDateColumn] = value; }
            }

            public global::System.DateTime dtmInactivityToDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblRTILog.dtmInactivityToDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmInactivityToDate' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.dtmInactivityToDateColumn] = value; }
            }

            public bool blnDeclarationsSubmitted {
                get {
                    try { return ((bool)(this[this.tabletblRTILog.blnDeclarationsSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeclarationsSubmitted' in table 'tblRTILog' is DBNull.", e); }
                }
                set { this[this.tabletblRTILog.blnDeclarationsSubmittedColumn] = value; }
            }
        }
    }
}
