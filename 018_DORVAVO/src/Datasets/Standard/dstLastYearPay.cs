// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLastYearPay : global::System.Data.DataSet {
        private tblLastYearPayDataTable tabletblLastYearPay;

        public dstLastYearPay() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLastYearPayDataTable tblLastYearPay { get { return this.tabletblLastYearPay; } }

        public override global::System.Data.DataSet Clone() {
            dstLastYearPay cln = ((dstLastYearPay)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLastYearPay = ((tblLastYearPayDataTable)(base.Tables["tblLastYearPay"]));
            if ((this.tabletblLastYearPay != null)) {
                this.tabletblLastYearPay.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLastYearPay";
            this.tabletblLastYearPay = new tblLastYearPayDataTable();
            base.Tables.Add(this.tabletblLastYearPay);
        }

        public partial class tblLastYearPayDataTable : global::System.Data.TypedTableBase<tblLastYearPayRow> {
            private global::System.Data.DataColumn columnlngPKLastYearPay;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columndblGrossPay;
            private global::System.Data.DataColumn columndtmStartPIWDate;
            private global::System.Data.DataColumn columndtmEndPIWDate;
            private global::System.Data.DataColumn columndblTotalNumberOfWeeks;
            private global::System.Data.DataColumn columnlngWaitingDays;
            private global::System.Data.DataColumn columndblAverageHours;
            private global::System.Data.DataColumn columnblnSSPNotDue;
            private global::System.Data.DataColumn columnstrSSPNotDueReason;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columndblOptOutEeContributions;
            private global::System.Data.DataColumn columndblOptOutErContribs;
            private global::System.Data.DataColumn columndblOptOutAVCContributions;
            private global::System.Data.DataColumn columndblOptOutGovContributions;
            private global::System.Data.DataColumn columndblOptOutEeSalSac;
            private global::System.Data.DataColumn columndblOptOutSalSacAVC;
            private global::System.Data.DataColumn columndblOptOutErNICSaving;
            private global::System.Data.DataColumn columndblOptOutErNICReinvestment;
            private global::System.Data.DataColumn columndblQualifyingEarnings;
            private global::System.Data.DataColumn columnlngLastYearsFKCompany;
            private global::System.Data.DataColumn columnlngLastYearsFKEmployee;
            private global::System.Data.DataColumn columnlngenmStatutoryAbsenceInFinalPeriod;

            public tblLastYearPayDataTable() {
                this.TableName = "tblLastYearPay";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLastYearPayColumn { get { return this.columnlngPKLastYearPay; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn dblGrossPayColumn { get { return this.columndblGrossPay; } }
            public global::System.Data.DataColumn dtmStartPIWDateColumn { get { return this.columndtmStartPIWDate; } }
            public global::System.Data.DataColumn dtmEndPIWDateColumn { get { return this.columndtmEndPIWDate; } }
            public global::System.Data.DataColumn dblTotalNumberOfWeeksColumn { get { return this.columndblTotalNumberOfWeeks; } }
            public global::System.Data.DataColumn lngWaitingDaysColumn { get { return this.columnlngWaitingDays; } }
            public global::System.Data.DataColumn dblAverageHoursColumn { get { return this.columndblAverageHours; } }
            public global::System.Data.DataColumn blnSSPNotDueColumn { get { return this.columnblnSSPNotDue; } }
            public global::System.Data.DataColumn strSSPNotDueReasonColumn { get { return this.columnstrSSPNotDueReason; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn dblOptOutEeContributionsColumn { get { return this.columndblOptOutEeContributions; } }
            public global::System.Data.DataColumn dblOptOutErContribsColumn { get { return this.columndblOptOutErContribs; } }
            public global::System.Data.DataColumn dblOptOutAVCContributionsColumn { get { return this.columndblOptOutAVCContributions; } }
            public global::System.Data.DataColumn dblOptOutGovContributionsColumn { get { return this.columndblOptOutGovContributions; } }
            public global::System.Data.DataColumn dblOptOutEeSalSacColumn { get { return this.columndblOptOutEeSalSac; } }
            public global::System.Data.DataColumn dblOptOutSalSacAVCColumn { get { return this.columndblOptOutSalSacAVC; } }
            public global::System.Data.DataColumn dblOptOutErNICSavingColumn { get { return this.columndblOptOutErNICSaving; } }
            public global::System.Data.DataColumn dblOptOutErNICReinvestmentColumn { get { return this.columndblOptOutErNICReinvestment; } }
            public global::System.Data.DataColumn dblQualifyingEarningsColumn { get { return this.columndblQualifyingEarnings; } }
            public global::System.Data.DataColumn lngLastYearsFKCompanyColumn { get { return this.columnlngLastYearsFKCompany; } }
            public global::System.Data.DataColumn lngLastYearsFKEmployeeColumn { get { return this.columnlngLastYearsFKEmployee; } }
            public global::System.Data.DataColumn lngenmStatutoryAbsenceInFinalPeriodColumn { get { return this.columnlngenmStatutoryAbsenceInFinalPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLastYearPayRow this[int index] { get { return ((tblLastYearPayRow)(this.Rows[index])); } }

            public void AddtblLastYearPayRow(tblLastYearPayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLastYearPayDataTable cln = ((tblLastYearPayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLastYearPayDataTable(); }

            internal void InitVars() {
                this.columnlngPKLastYearPay = base.Columns["lngPKLastYearPay"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columndblGrossPay = base.Columns["dblGrossPay"];
                this.columndtmStartPIWDate = base.Columns["dtmStartPIWDate"];
                this.columndtmEndPIWDate = base.Columns["dtmEndPIWDate"];
                this.columndblTotalNumberOfWeeks = base.Columns["dblTotalNumberOfWeeks"];
                this.columnlngWaitingDays = base.Columns["lngWaitingDays"];
                this.columndblAverageHours = base.Columns["dblAverageHours"];
                this.columnblnSSPNotDue = base.Columns["blnSSPNotDue"];
                this.columnstrSSPNotDueReason = base.Columns["strSSPNotDueReason"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columndblOptOutEeContributions = base.Columns["dblOptOutEeContributions"];
                this.columndblOptOutErContribs = base.Columns["dblOptOutErContribs"];
                this.columndblOptOutAVCContributions = base.Columns["dblOptOutAVCContributions"];
                this.columndblOptOutGovContributions = base.Columns["dblOptOutGovContributions"];
                this.columndblOptOutEeSalSac = base.Columns["dblOptOutEeSalSac"];
                this.columndblOptOutSalSacAVC = base.Columns["dblOptOutSalSacAVC"];
                this.columndblOptOutErNICSaving = base.Columns["dblOptOutErNICSaving"];
                this.columndblOptOutErNICReinvestment = base.Columns["dblOptOutErNICReinvestment"];
                this.columndblQualifyingEarnings = base.Columns["dblQualifyingEarnings"];
                this.columnlngLastYearsFKCompany = base.Columns["lngLastYearsFKCompany"];
                this.columnlngLastYearsFKEmployee = base.Columns["lngLastYearsFKEmployee"];
                this.columnlngenmStatutoryAbsenceInFinalPeriod = base.Columns["lngenmStatutoryAbsenceInFinalPeriod"];
            }

            private void InitClass() {
                this.columnlngPKLastYearPay = new global::System.Data.DataColumn("lngPKLastYearPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLastYearPay);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columndblGrossPay = new global::System.Data.DataColumn("dblGrossPay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGrossPay);
                this.columndtmStartPIWDate = new global::System.Data.DataColumn("dtmStartPIWDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartPIWDate);
                this.columndtmEndPIWDate = new global::System.Data.DataColumn("dtmEndPIWDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndPIWDate);
                this.columndblTotalNumberOfWeeks = new global::System.Data.DataColumn("dblTotalNumberOfWeeks", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalNumberOfWeeks);
                this.columnlngWaitingDays = new global::System.Data.DataColumn("lngWaitingDays", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWaitingDays);
                this.columndblAverageHours = new global::System.Data.DataColumn("dblAverageHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageHours);
                this.columnblnSSPNotDue = new global::System.Data.DataColumn("blnSSPNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSSPNotDue);
                this.columnstrSSPNotDueReason = new global::System.Data.DataColumn("strSSPNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSSPNotDueReason);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columndblOptOutEeContributions = new global::System.Data.DataColumn("dblOptOutEeContributions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutEeContributions);
                this.columndblOptOutErContribs = new global::System.Data.DataColumn("dblOptOutErContribs", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutErContribs);
                this.columndblOptOutAVCContributions = new global::System.Data.DataColumn("dblOptOutAVCContributions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutAVCContributions);
                this.columndblOptOutGovContributions = new global::System.Data.DataColumn("dblOptOutGovContributions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutGovContributions);
                this.columndblOptOutEeSalSac = new global::System.Data.DataColumn("dblOptOutEeSalSac", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutEeSalSac);
                this.columndblOptOutSalSacAVC = new global::System.Data.DataColumn("dblOptOutSalSacAVC", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutSalSacAVC);
                this.columndblOptOutErNICSaving = new global::System.Data.DataColumn("dblOptOutErNICSaving", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutErNICSaving);
                this.columndblOptOutErNICReinvestment = new global::System.Data.DataColumn("dblOptOutErNICReinvestment", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptOutErNICReinvestment);
                this.columndblQualifyingEarnings = new global::System.Data.DataColumn("dblQualifyingEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblQualifyingEarnings);
                this.columnlngLastYearsFKCompany = new global::System.Data.DataColumn("lngLastYearsFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLastYearsFKCompany);
                this.columnlngLastYearsFKEmployee = new global::System.Data.DataColumn("lngLastYearsFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLastYearsFKEmployee);
                this.columnlngenmStatutoryAbsenceInFinalPeriod = new global::System.Data.DataColumn("lngenmStatutoryAbsenceInFinalPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatutoryAbsenceInFinalPeriod);
            }

            public tblLastYearPayRow NewtblLastYearPayRow() { return ((tblLastYearPayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLastYearPayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLastYearPayRow); }
        }

        public partial class tblLastYearPayRow : global::System.Data.DataRow {
            private tblLastYearPayDataTable tabletblLastYearPay;

            internal tblLastYearPayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLastYearPay = ((tblLastYearPayDataTable)(this.Table)); }

            public int lngPKLastYearPay {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngPKLastYearPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLastYearPay' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngPKLastYearPayColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngFKEmployeeColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngTaxWMColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblLastYearPay.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dtmPayDateColumn] = value; }
            }

            public double dblGrossPay {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossPay' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblGrossPayColumn] = value; }
            }

            public global::System.DateTime dtmStartPIWDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblLastYearPay.dtmStartPIWDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartPIWDate' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dtmStartPIWDateColumn] = value; }
            }

            public global::System.DateTime dtmEndPIWDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblLastYearPay.dtmEndPIWDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndPIWDate' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dtmEndPIWDateColumn] = value; }
            }

            public double dblTotalNumberOfWeeks {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblTotalNumberOfWeeksColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalNumberOfWeeks' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblTotalNumberOfWeeksColumn] = value; }
            }

            public int lngWaitingDays {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngWaitingDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWaitingDays' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngWaitingDaysColumn] = value; }
            }

            public double dblAverageHours {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblAverageHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageHours' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblAverageHoursColumn] = value; }
            }

            public bool blnSSPNotDue {
                get {
                    try { return ((bool)(this[this.tabletblLastYearPay.blnSSPNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSSPNotDue' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.blnSSPNotDueColumn] = value; }
            }

            public string strSSPNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblLastYearPay.strSSPNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSSPNotDueReason' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.strSSPNotDueReasonColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblAverageWeeklyEarningsColumn] = value; }
            }

            public double dblOptOutEeContributions {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutEeContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutEeContributions' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutEeContributionsColumn] = value; }
            }

            public double dblOptOutErContribs {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutErContribsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutErContribs' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutErContribsColumn] = value; }
            }

            public double dblOptOutAVCContributions {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutAVCContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutAVCContributions' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutAVCContributionsColumn] = value; }
            }

            public double dblOptOutGovContributions {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutGovContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutGovContributions' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutGovContributionsColumn] = value; }
            }

            public double dblOptOutEeSalSac {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutEeSalSacColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutEeSalSac' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutEeSalSacColumn] = value; }
            }

            public double dblOptOutSalSacAVC {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutSalSacAVCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutSalSacAVC' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutSalSacAVCColumn] = value; }
            }

            public double dblOptOutErNICSaving {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutErNICSavingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutErNICSaving' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutErNICSavingColumn] = value; }
            }

            public double dblOptOutErNICReinvestment {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblOptOutErNICReinvestmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptOutErNICReinvestment' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblOptOutErNICReinvestmentColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tabletblLastYearPay.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.dblQualifyingEarningsColumn] = value; }
            }

            public bool IsdblQualifyingEarningsNull() { return this.IsNull(this.tabletblLastYearPay.dblQualifyingEarningsColumn); }

            public int lngLastYearsFKCompany {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngLastYearsFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastYearsFKCompany' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngLastYearsFKCompanyColumn] = value; }
            }

            public int lngLastYearsFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngLastYearsFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastYearsFKEmployee' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngLastYearsFKEmployeeColumn] = value; }
            }

            public int lngenmStatutoryAbsenceInFinalPeriod {
                get {
                    try { return ((int)(this[this.tabletblLastYearPay.lngenmStatutoryAbsenceInFinalPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatutoryAbsenceInFinalPeriod' in table 'tblLastYearPay' is DBNull.", e); }
                }
                set { this[this.tabletblLastYearPay.lngenmStatutoryAbsenceInFinalPeriodColumn] = value; }
            }
        }
    }
}
