// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportEPSPayrollStatus : global::System.Data.DataSet {
        private tblReportEPSPayrollStatusDataTable tabletblReportEPSPayrollStatus;

        public dstReportEPSPayrollStatus() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportEPSPayrollStatusDataTable tblReportEPSPayrollStatus { get { return this.tabletblReportEPSPayrollStatus; } }

        public override global::System.Data.DataSet Clone() {
            dstReportEPSPayrollStatus cln = ((dstReportEPSPayrollStatus)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportEPSPayrollStatus = ((tblReportEPSPayrollStatusDataTable)(base.Tables["tblReportEPSPayrollStatus"]));
            if ((this.tabletblReportEPSPayrollStatus != null)) {
                this.tabletblReportEPSPayrollStatus.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportEPSPayrollStatus";
            this.tabletblReportEPSPayrollStatus = new tblReportEPSPayrollStatusDataTable();
            base.Tables.Add(this.tabletblReportEPSPayrollStatus);
        }

        public partial class tblReportEPSPayrollStatusDataTable : global::System.Data.TypedTableBase<tblReportEPSPayrollStatusRow> {
            private global::System.Data.DataColumn columnlngPKReportEPSPayrollStatus;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrSection;
            private global::System.Data.DataColumn columnstrEPSStatus;
            private global::System.Data.DataColumn columnlngMonth;
            private global::System.Data.DataColumn columndblSSPRecoveryYTD;
            private global::System.Data.DataColumn columndblSMPRecoveryYTD;
            private global::System.Data.DataColumn columndblSMPCompYTD;
            private global::System.Data.DataColumn columndblOSPPRecoveryYTD;
            private global::System.Data.DataColumn columndblOSPPCompYTD;
            private global::System.Data.DataColumn columndblASPPRecoveryYTD;
            private global::System.Data.DataColumn columndblASPPCompYTD;
            private global::System.Data.DataColumn columndblSAPRecoveryYTD;
            private global::System.Data.DataColumn columndblSAPCompYTD;
            private global::System.Data.DataColumn columndblCISDeductionsYTD;
            private global::System.Data.DataColumn columndblNICHolidayYTD;
            private global::System.Data.DataColumn columnstrRTIStatus;
            private global::System.Data.DataColumn columnstrRTISubmissionType;
            private global::System.Data.DataColumn columndtmEPSInactivityDate;
            private global::System.Data.DataColumn columndblSHPPRecoveryYTD;
            private global::System.Data.DataColumn columndblSHPPCompYTD;

            public tblReportEPSPayrollStatusDataTable() {
                this.TableName = "tblReportEPSPayrollStatus";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportEPSPayrollStatusColumn { get { return this.columnlngPKReportEPSPayrollStatus; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }
            public global::System.Data.DataColumn strEPSStatusColumn { get { return this.columnstrEPSStatus; } }
            public global::System.Data.DataColumn lngMonthColumn { get { return this.columnlngMonth; } }
            public global::System.Data.DataColumn dblSSPRecoveryYTDColumn { get { return this.columndblSSPRecoveryYTD; } }
            public global::System.Data.DataColumn dblSMPRecoveryYTDColumn { get { return this.columndblSMPRecoveryYTD; } }
            public global::System.Data.DataColumn dblSMPCompYTDColumn { get { return this.columndblSMPCompYTD; } }
            public global::System.Data.DataColumn dblOSPPRecoveryYTDColumn { get { return this.columndblOSPPRecoveryYTD; } }
            public global::System.Data.DataColumn dblOSPPCompYTDColumn { get { return this.columndblOSPPCompYTD; } }
            public global::System.Data.DataColumn dblASPPRecoveryYTDColumn { get { return this.columndblASPPRecoveryYTD; } }
            public global::System.Data.DataColumn dblASPPCompYTDColumn { get { return this.columndblASPPCompYTD; } }
            public global::System.Data.DataColumn dblSAPRecoveryYTDColumn { get { return this.columndblSAPRecoveryYTD; } }
            public global::System.Data.DataColumn dblSAPCompYTDColumn { get { return this.columndblSAPCompYTD; } }
            public global::System.Data.DataColumn dblCISDeductionsYTDColumn { get { return this.columndblCISDeductionsYTD; } }
            public global::System.Data.DataColumn dblNICHolidayYTDColumn { get { return this.columndblNICHolidayYTD; } }
            public global::System.Data.DataColumn strRTIStatusColumn { get { return this.columnstrRTIStatus; } }
            public global::System.Data.DataColumn strRTISubmissionTypeColumn { get { return this.columnstrRTISubmissionType; } }
            public global::System.Data.DataColumn dtmEPSInactivityDateColumn { get { return this.columndtmEPSInactivityDate; } }
            public global::System.Data.DataColumn dblSHPPRecoveryYTDColumn { get { return this.columndblSHPPRecoveryYTD; } }
            public global::System.Data.DataColumn dblSHPPCompYTDColumn { get { return this.columndblSHPPCompYTD; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportEPSPayrollStatusRow this[int index] { get { return ((tblReportEPSPayrollStatusRow)(this.Rows[index])); } }

            public void AddtblReportEPSPayrollStatusRow(tblReportEPSPayrollStatusRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportEPSPayrollStatusDataTable cln = ((tblReportEPSPayrollStatusDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportEPSPayrollStatusDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportEPSPayrollStatus = base.Columns["lngPKReportEPSPayrollStatus"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrSection = base.Columns["strSection"];
                this.columnstrEPSStatus = base.Columns["strEPSStatus"];
                this.columnlngMonth = base.Columns["lngMonth"];
                this.columndblSSPRecoveryYTD = base.Columns["dblSSPRecoveryYTD"];
                this.columndblSMPRecoveryYTD = base.Columns["dblSMPRecoveryYTD"];
                this.columndblSMPCompYTD = base.Columns["dblSMPCompYTD"];
                this.columndblOSPPRecoveryYTD = base.Columns["dblOSPPRecoveryYTD"];
                this.columndblOSPPCompYTD = base.Columns["dblOSPPCompYTD"];
                this.columndblASPPRecoveryYTD = base.Columns["dblASPPRecoveryYTD"];
                this.columndblASPPCompYTD = base.Columns["dblASPPCompYTD"];
                this.columndblSAPRecoveryYTD = base.Columns["dblSAPRecoveryYTD"];
                this.columndblSAPCompYTD = base.Columns["dblSAPCompYTD"];
                this.columndblCISDeductionsYTD = base.Columns["dblCISDeductionsYTD"];
                this.columndblNICHolidayYTD = base.Columns["dblNICHolidayYTD"];
                this.columnstrRTIStatus = base.Columns["strRTIStatus"];
                this.columnstrRTISubmissionType = base.Columns["strRTISubmissionType"];
                this.columndtmEPSInactivityDate = base.Columns["dtmEPSInactivityDate"];
                this.columndblSHPPRecoveryYTD = base.Columns["dblSHPPRecoveryYTD"];
                this.columndblSHPPCompYTD = base.Columns["dblSHPPCompYTD"];
            }

            private void InitClass() {
                this.columnlngPKReportEPSPayrollStatus = new global::System.Data.DataColumn("lngPKReportEPSPayrollStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportEPSPayrollStatus);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrSection = new global::System.Data.DataColumn("strSection", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSection);
                this.columnstrEPSStatus = new global::System.Data.DataColumn("strEPSStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEPSStatus);
                this.columnlngMonth = new global::System.Data.DataColumn("lngMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonth);
                this.columndblSSPRecoveryYTD = new global::System.Data.DataColumn("dblSSPRecoveryYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPRecoveryYTD);
                this.columndblSMPRecoveryYTD = new global::System.Data.DataColumn("dblSMPRecoveryYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPRecoveryYTD);
                this.columndblSMPCompYTD = new global::System.Data.DataColumn("dblSMPCompYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPCompYTD);
                this.columndblOSPPRecoveryYTD = new global::System.Data.DataColumn("dblOSPPRecoveryYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPRecoveryYTD);
                this.columndblOSPPCompYTD = new global::System.Data.DataColumn("dblOSPPCompYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPCompYTD);
                this.columndblASPPRecoveryYTD = new global::System.Data.DataColumn("dblASPPRecoveryYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPRecoveryYTD);
                this.columndblASPPCompYTD = new global::System.Data.DataColumn("dblASPPCompYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPCompYTD);
                this.columndblSAPRecoveryYTD = new global::System.Data.DataColumn("dblSAPRecoveryYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPRecoveryYTD);
                this.columndblSAPCompYTD = new global::System.Data.DataColumn("dblSAPCompYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPCompYTD);
                this.columndblCISDeductionsYTD = new global::System.Data.DataColumn("dblCISDeductionsYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCISDeductionsYTD);
                this.columndblNICHolidayYTD = new global::System.Data.DataColumn("dblNICHolidayYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNICHolidayYTD);
                this.columnstrRTIStatus = new global::System.Data.DataColumn("strRTIStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRTIStatus);
                this.columnstrRTISubmissionType = new global::System.Data.DataColumn("strRTISubmissionType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRTISubmissionType);
                this.columndtmEPSInactivityDate = new global::System.Data.DataColumn("dtmEPSInactivityDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEPSInactivityDate);
                this.columndblSHPPRecoveryYTD = new global::System.Data.DataColumn("dblSHPPRecoveryYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSHPPRecoveryYTD);
                this.columndblSHPPCompYTD = new global::System.Data.DataColumn("dblSHPPCompYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSHPPCompYTD);
            }

            public tblReportEPSPayrollStatusRow NewtblReportEPSPayrollStatusRow() { return ((tblReportEPSPayrollStatusRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportEPSPayrollStatusRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportEPSPayrollStatusRow); }
        }

        public partial class tblReportEPSPayrollStatusRow : global::System.Data.DataRow {
            private tblReportEPSPayrollStatusDataTable tabletblReportEPSPayrollStatus;

            internal tblReportEPSPayrollStatusRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportEPSPayrollStatus = ((tblReportEPSPayrollStatusDataTable)(this.Table)); }

            public int lngPKReportEPSPayrollStatus {
                get {
                    try { return ((int)(this[this.tabletblReportEPSPayrollStatus.lngPKReportEPSPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportEPSPayrollStatus' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.lngPKReportEPSPayrollStatusColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblReportEPSPayrollStatus.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.lngFKCompanyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblReportEPSPayrollStatus.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.lngFKUserColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblReportEPSPayrollStatus.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.strCompanyNameColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tabletblReportEPSPayrollStatus.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.strClientNumberColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tabletblReportEPSPayrollStatus.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.strSectionColumn] = value; }
            }

            public string strEPSStatus {
                get {
                    try { return ((string)(this[this.tabletblReportEPSPayrollStatus.strEPSStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEPSStatus' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.strEPSStatusColumn] = value; }
            }

            public int lngMonth {
                get {
                    try { return ((int)(this[this.tabletblReportEPSPayrollStatus.lngMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonth' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.lngMonthColumn] = value; }
            }

            public double dblSSPRecoveryYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSSPRecoveryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPRecoveryYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSSPRecoveryYTDColumn] = value; }
            }

            public double dblSMPRecoveryYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSMPRecoveryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPRecoveryYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSMPRecoveryYTDColumn] = value; }
            }

            public double dblSMPCompYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSMPCompYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPCompYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSMPCompYTDColumn] = value; }
            }

            public double dblOSPPRecoveryYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblOSPPRecoveryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPRecoveryYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblOSPPRecoveryYTDColumn] = value; }
            }

            public double dblOSPPCompYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblOSPPCompYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPCompYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblOSPPCompYTDColumn] = value; }
            }

            public double dblASPPRecoveryYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblASPPRecoveryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPRecoveryYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblASPPRecoveryYTDColumn] = value; }
            }

            public double dblASPPCompYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblASPPCompYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPCompYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblASPPCompYTDColumn] = value; }
            }

            public double dblSAPRecoveryYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSAPRecoveryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPRecoveryYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSAPRecoveryYTDColumn] = value; }
            }

            public double dblSAPCompYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSAPCompYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPCompYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSAPCompYTDColumn] = value; }
            }

            public double dblCISDeductionsYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblCISDeductionsYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCISDeductionsYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblCISDeductionsYTDColumn] = value; }
            }

            public double dblNICHolidayYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblNICHolidayYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNICHolidayYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblNICHolidayYTDColumn] = value; }
            }

            public string strRTIStatus {
                get {
                    try { return ((string)(this[this.tabletblReportEPSPayrollStatus.strRTIStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRTIStatus' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.strRTIStatusColumn] = value; }
            }

            public string strRTISubmissionType {
                get {
                    try { return ((string)(this[this.tabletblReportEPSPayrollStatus.strRTISubmissionTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRTISubmissionType' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.strRTISubmissionTypeColumn] = value; }
            }

            public global::System.DateTime dtmEPSInactivityDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblReportEPSPayrollStatus.dtmEPSInactivityDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEPSInactivityDate' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dtmEPSInactivityDateColumn] = value; }
            }

            public double dblSHPPRecoveryYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSHPPRecoveryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSHPPRecoveryYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSHPPRecoveryYTDColumn] = value; }
            }

            public double dblSHPPCompYTD {
                get {
                    try { return ((double)(this[this.tabletblReportEPSPayrollStatus.dblSHPPCompYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSHPPCompYTD' in table 'tblReportEPSPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblReportEPSPayrollStatus.dblSHPPCompYTDColumn] = value; }
            }
        }
    }
}
