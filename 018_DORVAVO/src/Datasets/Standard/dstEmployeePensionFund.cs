// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeePensionFund : global::System.Data.DataSet {
        private tblEmployeePensionFundDataTable tabletblEmployeePensionFund;

        public dstEmployeePensionFund() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeePensionFundDataTable tblEmployeePensionFund { get { return this.tabletblEmployeePensionFund; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeePensionFund cln = ((dstEmployeePensionFund)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeePensionFund = ((tblEmployeePensionFundDataTable)(base.Tables["tblEmployeePensionFund"]));
            if ((this.tabletblEmployeePensionFund != null)) {
                this.tabletblEmployeePensionFund.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeePensionFund";
            this.tabletblEmployeePensionFund = new tblEmployeePensionFundDataTable();
            base.Tables.Add(this.tabletblEmployeePensionFund);
        }

        public partial class tblEmployeePensionFundDataTable : global::System.Data.TypedTableBase<tblEmployeePensionFundRow> {
            private global::System.Data.DataColumn columnlngPKEmployeePensionFund;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKPensionFund;
            private global::System.Data.DataColumn columnlngFKLUPensionSchemeType;
            private global::System.Data.DataColumn columnstrEmployeeSchemeRef;
            private global::System.Data.DataColumn columndblMPEE;
            private global::System.Data.DataColumn columndblMPER;
            private global::System.Data.DataColumn columnblnMainPension;
            private global::System.Data.DataColumn columnblnEmployeePercentage;
            private global::System.Data.DataColumn columnblnEmployerPercentage;
            private global::System.Data.DataColumn columndblEePercent;
            private global::System.Data.DataColumn columndblErPercent;
            private global::System.Data.DataColumn columnblnLimits;
            private global::System.Data.DataColumn columnblnEmployerPaysEeNIRebate;
            private global::System.Data.DataColumn columnlngPenNo;
            private global::System.Data.DataColumn columnblnOptedOut;
            private global::System.Data.DataColumn columnblnAEPension;
            private global::System.Data.DataColumn columndtmPensionEndDate;
            private global::System.Data.DataColumn columnblnEeAVCPercentage;
            private global::System.Data.DataColumn columndblEmpAVCValue;
            private global::System.Data.DataColumn columndblEEPerAVCValue;
            private global::System.Data.DataColumn columnblnDBTransitionalPeriod;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columndblErNICReinvestment;
            private global::System.Data.DataColumn columnlngOptIn;
            private global::System.Data.DataColumn columnlngFKAEGroup;
            private global::System.Data.DataColumn columnlngFKPaymentSource;
            private global::System.Data.DataColumn columnlngenmPostponementState;
            private global::System.Data.DataColumn columnlngWPKEmployeePensionFund;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columnlngenmAERateUpliftState;

            public tblEmployeePensionFundDataTable() {
                this.TableName = "tblEmployeePensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeePensionFundColumn { get { return this.columnlngPKEmployeePensionFund; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKPensionFundColumn { get { return this.columnlngFKPensionFund; } }
            public global::System.Data.DataColumn lngFKLUPensionSchemeTypeColumn { get { return this.columnlngFKLUPensionSchemeType; } }
            public global::System.Data.DataColumn strEmployeeSchemeRefColumn { get { return this.columnstrEmployeeSchemeRef; } }
            public global::System.Data.DataColumn dblMPEEColumn { get { return this.columndblMPEE; } }
            public global::System.Data.DataColumn dblMPERColumn { get { return this.columndblMPER; } }
            public global::System.Data.DataColumn blnMainPensionColumn { get { return this.columnblnMainPension; } }
            public global::System.Data.DataColumn blnEmployeePercentageColumn { get { return this.columnblnEmployeePercentage; } }
            public global::System.Data.DataColumn blnEmployerPercentageColumn { get { return this.columnblnEmployerPercentage; } }
            public global::System.Data.DataColumn dblEePercentColumn { get { return this.columndblEePercent; } }
            public global::System.Data.DataColumn dblErPercentColumn { get { return this.columndblErPercent; } }
            public global::System.Data.DataColumn blnLimitsColumn { get { return this.columnblnLimits; } }
            public global::System.Data.DataColumn blnEmployerPaysEeNIRebateColumn { get { return this.columnblnEmployerPaysEeNIRebate; } }
            public global::System.Data.DataColumn lngPenNoColumn { get { return this.columnlngPenNo; } }
            public global::System.Data.DataColumn blnOptedOutColumn { get { return this.columnblnOptedOut; } }
            public global::System.Data.DataColumn blnAEPensionColumn { get { return this.columnblnAEPension; } }
            public global::System.Data.DataColumn dtmPensionEndDateColumn { get { return this.columndtmPensionEndDate; } }
            public global::System.Data.DataColumn blnEeAVCPercentageColumn { get { return this.columnblnEeAVCPercentage; } }
            public global::System.Data.DataColumn dblEmpAVCValueColumn { get { return this.columndblEmpAVCValue; } }
            public global::System.Data.DataColumn dblEEPerAVCValueColumn { get { return this.columndblEEPerAVCValue; } }
            public global::System.Data.DataColumn blnDBTransitionalPeriodColumn { get { return this.columnblnDBTransitionalPeriod; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn dblErNICReinvestmentColumn { get { return this.columndblErNICReinvestment; } }
            public global::System.Data.DataColumn lngOptInColumn { get { return this.columnlngOptIn; } }
            public global::System.Data.DataColumn lngFKAEGroupColumn { get { return this.columnlngFKAEGroup; } }
            public global::System.Data.DataColumn lngFKPaymentSourceColumn { get { return this.columnlngFKPaymentSource; } }
            public global::System.Data.DataColumn lngenmPostponementStateColumn { get { return this.columnlngenmPostponementState; } }
            public global::System.Data.DataColumn lngWPKEmployeePensionFundColumn { get { return this.columnlngWPKEmployeePensionFund; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn lngenmAERateUpliftStateColumn { get { return this.columnlngenmAERateUpliftState; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeePensionFundRow this[int index] { get { return ((tblEmployeePensionFundRow)(this.Rows[index])); } }

            public void AddtblEmployeePensionFundRow(tblEmployeePensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeePensionFundDataTable cln = ((tblEmployeePensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeePensionFundDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeePensionFund = base.Columns["lngPKEmployeePensionFund"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKPensionFund = base.Columns["lngFKPensionFund"];
                this.columnlngFKLUPensionSchemeType = base.Columns["lngFKLUPensionSchemeType"];
                this.columnstrEmployeeSchemeRef = base.Columns["strEmployeeSchemeRef"];
                this.columndblMPEE = base.Columns["dblMPEE"];
                this.columndblMPER = base.Columns["dblMPER"];
                this.columnblnMainPension = base.Columns["blnMainPension"];
                this.columnblnEmployeePercentage = base.Columns["blnEmployeePercentage"];
                this.columnblnEmployerPercentage = base.Columns["blnEmployerPercentage"];
                this.columndblEePercent = base.Columns["dblEePercent"];
                this.columndblErPercent = base.Columns["dblErPercent"];
                this.columnblnLimits = base.Columns["blnLimits"];
                this.columnblnEmployerPaysEeNIRebate = base.Columns["blnEmployerPaysEeNIRebate"];
                this.columnlngPenNo = base.Columns["lngPenNo"];
                this.columnblnOptedOut = base.Columns["blnOptedOut"];
                this.columnblnAEPension = base.Columns["blnAEPension"];
                this.columndtmPensionEndDate = base.Columns["dtmPensionEndDate"];
                this.columnblnEeAVCPercentage = base.Columns["blnEeAVCPercentage"];
                this.columndblEmpAVCValue = base.Columns["dblEmpAVCValue"];
                this.columndblEEPerAVCValue = base.Columns["dblEEPerAVCValue"];
                this.columnblnDBTransitionalPeriod = base.Columns["blnDBTransitionalPeriod"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columndblErNICReinvestment = base.Columns["dblErNICReinvestment"];
                this.columnlngOptIn = base.Columns["lngOptIn"];
                this.columnlngFKAEGroup = base.Columns["lngFKAEGroup"];
                this.columnlngFKPaymentSource = base.Columns["lngFKPaymentSource"];
                this.columnlngenmPostponementState = base.Columns["lngenmPostponementState"];
                this.columnlngWPKEmployeePensionFund = base.Columns["lngWPKEmployeePensionFund"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnlngenmAERateUpliftState = base.Columns["lngenmAERateUpliftState"];
            }

            private void InitClass() {
                this.columnlngPKEmployeePensionFund = new global::System.Data.DataColumn("lngPKEmployeePensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeePensionFund);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKPensionFund = new global::System.Data.DataColumn("lngFKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionFund);
                this.columnlngFKLUPensionSchemeType = new global::System.Data.DataColumn("lngFKLUPensionSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPensionSchemeType);
                this.columnstrEmployeeSchemeRef = new global::System.Data.DataColumn("strEmployeeSchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeSchemeRef);
                this.columndblMPEE = new global::System.Data.DataColumn("dblMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE);
                this.columndblMPER = new global::System.Data.DataColumn("dblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER);
                this.columnblnMainPension = new global::System.Data.DataColumn("blnMainPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnMainPension);
                this.columnblnEmployeePercentage = new global::System.Data.DataColumn("blnEmployeePercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeePercentage);
                this.columnblnEmployerPercentage = new global::System.Data.DataColumn("blnEmployerPercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployerPercentage);
                this.columndblEePercent = new global::System.Data.DataColumn("dblEePercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercent);
                this.columndblErPercent = new global::System.Data.DataColumn("dblErPercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercent);
                this.columnblnLimits = new global::System.Data.DataColumn("blnLimits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLimits);
                this.columnblnEmployerPaysEeNIRebate = new global::System.Data.DataColumn("blnEmployerPaysEeNIRebate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployerPaysEeNIRebate);
                this.columnlngPenNo = new global::System.Data.DataColumn("lngPenNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPenNo);
                this.columnblnOptedOut = new global::System.Data.DataColumn("blnOptedOut", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnOptedOut);
                this.columnblnAEPension = new global::System.Data.DataColumn("blnAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEPension);
                this.columndtmPensionEndDate = new global::System.Data.DataColumn("dtmPensionEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPensionEndDate);
                this.columnblnEeAVCPercentage = new global::System.Data.DataColumn("blnEeAVCPercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAVCPercentage);
                this.columndblEmpAVCValue = new global::System.Data.DataColumn("dblEmpAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmpAVCValue);
                this.columndblEEPerAVCValue = new global::System.Data.DataColumn("dblEEPerAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEEPerAVCValue);
                this.columnblnDBTransitionalPeriod = new global::System.Data.DataColumn("blnDBTransitionalPeriod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDBTransitionalPeriod);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
                this.columndblErNICReinvestment = new global::System.Data.DataColumn("dblErNICReinvestment", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErNICReinvestment);
                this.columnlngOptIn = new global::System.Data.DataColumn("lngOptIn", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngOptIn);
                this.columnlngFKAEGroup = new global::System.Data.DataColumn("lngFKAEGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAEGroup);
                this.columnlngFKPaymentSource = new global::System.Data.DataColumn("lngFKPaymentSource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPaymentSource);
                this.columnlngenmPostponementState = new global::System.Data.DataColumn("lngenmPostponementState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPostponementState);
                this.columnlngWPKEmployeePensionFund = new global::System.Data.DataColumn("lngWPKEmployeePensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKEmployeePensionFund);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnlngenmAERateUpliftState = new global::System.Data.DataColumn("lngenmAERateUpliftState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAERateUpliftState);
            }

            public tblEmployeePensionFundRow NewtblEmployeePensionFundRow() { return ((tblEmployeePensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeePensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeePensionFundRow); }
        }

        public partial class tblEmployeePensionFundRow : global::System.Data.DataRow {
            private tblEmployeePensionFundDataTable tabletblEmployeePensionFund;

            internal tblEmployeePensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeePensionFund = ((tblEmployeePensionFundDataTable)(this.Table)); }

            public int lngPKEmployeePensionFund {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngPKEmployeePensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeePensionFund' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngPKEmployeePensionFundColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngFKEmployeeColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngFKPensionFundColumn] = value; }
            }

            public int lngFKLUPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngFKLUPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPensionSchemeType' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngFKLUPensionSchemeTypeColumn] = value; }
            }

            public string strEmployeeSchemeRef {
                get {
                    try { return ((string)(this[this.tabletblEmployeePensionFund.strEmployeeSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeSchemeRef' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.strEmployeeSchemeRefColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblMPEEColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblMPERColumn] = value; }
            }

            public bool blnMainPension {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnMainPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMainPension' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnMainPensionColumn] = value; }
            }

            public bool blnEmployeePercentage {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnEmployeePercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeePercentage' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnEmployeePercentageColumn] = value; }
            }

            public bool blnEmployerPercentage {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnEmployerPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployerPercentage' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnEmployerPercentageColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblErPercentColumn] = value; }
            }

            public bool blnLimits {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnLimitsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLimits' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnLimitsColumn] = value; }
            }

            public bool blnEmployerPaysEeNIRebate {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnEmployerPaysEeNIRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployerPaysEeNIRebate' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnEmployerPaysEeNIRebateColumn] = value; }
            }

            public int lngPenNo {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngPenNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPenNo' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngPenNoColumn] = value; }
            }

            public bool blnOptedOut {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnOptedOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnOptedOut' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnOptedOutColumn] = value; }
            }

            public bool blnAEPension {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEPension' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnAEPensionColumn] = value; }
            }

            public global::System.DateTime dtmPensionEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeePensionFund.dtmPensionEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPensionEndDate' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dtmPensionEndDateColumn] = value; }
            }

            public bool blnEeAVCPercentage {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnEeAVCPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAVCPercentage' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnEeAVCPercentageColumn] = value; }
            }

            public double dblEmpAVCValue {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblEmpAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAVCValue' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblEmpAVCValueColumn] = value; }
            }

            public double dblEEPerAVCValue {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblEEPerAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEEPerAVCValue' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblEEPerAVCValueColumn] = value; }
            }

            public bool blnDBTransitionalPeriod {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnDBTransitionalPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDBTransitionalPeriod' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnDBTransitionalPeriodColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tabletblEmployeePensionFund.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.blnSalaryExchangeColumn] = value; }
            }

            public double dblErNICReinvestment {
                get {
                    try { return ((double)(this[this.tabletblEmployeePensionFund.dblErNICReinvestmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErNICReinvestment' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.dblErNICReinvestmentColumn] = value; }
            }

            public int lngOptIn {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngOptInColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngOptIn' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngOptInColumn] = value; }
            }

            public int lngFKAEGroup {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngFKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAEGroup' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngFKAEGroupColumn] = value; }
            }

            public int lngFKPaymentSource {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngFKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPaymentSource' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngFKPaymentSourceColumn] = value; }
            }

            public int lngenmPostponementState {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngenmPostponementStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPostponementState' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngenmPostponementStateColumn] = value; }
            }

            public int lngWPKEmployeePensionFund {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngWPKEmployeePensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKEmployeePensionFund' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngWPKEmployeePensionFundColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngenmPortalRowStatusColumn] = value; }
            }

            public int lngenmAERateUpliftState {
                get {
                    try { return ((int)(this[this.tabletblEmployeePensionFund.lngenmAERateUpliftStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAERateUpliftState' in table 'tblEmployeePensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeePensionFund.lngenmAERateUpliftStateColumn] = value; }
            }
        }
    }
}
