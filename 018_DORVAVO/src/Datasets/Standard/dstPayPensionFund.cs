// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayPensionFund : global::System.Data.DataSet {
        private tblPayPensionFundDataTable tabletblPayPensionFund;

        public dstPayPensionFund() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayPensionFundDataTable tblPayPensionFund { get { return this.tabletblPayPensionFund; } }

        public override global::System.Data.DataSet Clone() {
            dstPayPensionFund cln = ((dstPayPensionFund)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayPensionFund = ((tblPayPensionFundDataTable)(base.Tables["tblPayPensionFund"]));
            if ((this.tabletblPayPensionFund != null)) {
                this.tabletblPayPensionFund.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayPensionFund";
            this.tabletblPayPensionFund = new tblPayPensionFundDataTable();
            base.Tables.Add(this.tabletblPayPensionFund);
        }

        public partial class tblPayPensionFundDataTable : global::System.Data.TypedTableBase<tblPayPensionFundRow> {
            private global::System.Data.DataColumn columnlngPKPayPensionFund;
            private global::System.Data.DataColumn columnlngFKPay;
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
            private global::System.Data.DataColumn columndblEePensionablePay;
            private global::System.Data.DataColumn columndblErPensionablePay;
            private global::System.Data.DataColumn columnblnAEPension;
            private global::System.Data.DataColumn columnblnEeAVCPercentage;
            private global::System.Data.DataColumn columndblEmpAVCValue;
            private global::System.Data.DataColumn columndblEEPerAVCValue;
            private global::System.Data.DataColumn columndblGovPenContribution;
            private global::System.Data.DataColumn columnlngFKPaymentSource;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columnlngFKAEGroup;
            private global::System.Data.DataColumn columnblnERNISavingIncluded;
            private global::System.Data.DataColumn columnstrScheduleRefNumber;

            public tblPayPensionFundDataTable() {
                this.TableName = "tblPayPensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayPensionFundColumn { get { return this.columnlngPKPayPensionFund; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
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
            public global::System.Data.DataColumn dblEePensionablePayColumn { get { return this.columndblEePensionablePay; } }
            public global::System.Data.DataColumn dblErPensionablePayColumn { get { return this.columndblErPensionablePay; } }
            public global::System.Data.DataColumn blnAEPensionColumn { get { return this.columnblnAEPension; } }
            public global::System.Data.DataColumn blnEeAVCPercentageColumn { get { return this.columnblnEeAVCPercentage; } }
            public global::System.Data.DataColumn dblEmpAVCValueColumn { get { return this.columndblEmpAVCValue; } }
            public global::System.Data.DataColumn dblEEPerAVCValueColumn { get { return this.columndblEEPerAVCValue; } }
            public global::System.Data.DataColumn dblGovPenContributionColumn { get { return this.columndblGovPenContribution; } }
            public global::System.Data.DataColumn lngFKPaymentSourceColumn { get { return this.columnlngFKPaymentSource; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn lngFKAEGroupColumn { get { return this.columnlngFKAEGroup; } }
            public global::System.Data.DataColumn blnERNISavingIncludedColumn { get { return this.columnblnERNISavingIncluded; } }
            public global::System.Data.DataColumn strScheduleRefNumberColumn { get { return this.columnstrScheduleRefNumber; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayPensionFundRow this[int index] { get { return ((tblPayPensionFundRow)(this.Rows[index])); } }

            public void AddtblPayPensionFundRow(tblPayPensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayPensionFundDataTable cln = ((tblPayPensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayPensionFundDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayPensionFund = base.Columns["lngPKPayPensionFund"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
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
                this.columndblEePensionablePay = base.Columns["dblEePensionablePay"];
                this.columndblErPensionablePay = base.Columns["dblErPensionablePay"];
                this.columnblnAEPension = base.Columns["blnAEPension"];
                this.columnblnEeAVCPercentage = base.Columns["blnEeAVCPercentage"];
                this.columndblEmpAVCValue = base.Columns["dblEmpAVCValue"];
                this.columndblEEPerAVCValue = base.Columns["dblEEPerAVCValue"];
                this.columndblGovPenContribution = base.Columns["dblGovPenContribution"];
                this.columnlngFKPaymentSource = base.Columns["lngFKPaymentSource"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columnlngFKAEGroup = base.Columns["lngFKAEGroup"];
                this.columnblnERNISavingIncluded = base.Columns["blnERNISavingIncluded"];
                this.columnstrScheduleRefNumber = base.Columns["strScheduleRefNumber"];
            }

            private void InitClass() {
                this.columnlngPKPayPensionFund = new global::System.Data.DataColumn("lngPKPayPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayPensionFund);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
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
                this.columndblEePensionablePay = new global::System.Data.DataColumn("dblEePensionablePay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePensionablePay);
                this.columndblErPensionablePay = new global::System.Data.DataColumn("dblErPensionablePay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPensionablePay);
                this.columnblnAEPension = new global::System.Data.DataColumn("blnAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEPension);
                this.columnblnEeAVCPercentage = new global::System.Data.DataColumn("blnEeAVCPercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAVCPercentage);
                this.columndblEmpAVCValue = new global::System.Data.DataColumn("dblEmpAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmpAVCValue);
                this.columndblEEPerAVCValue = new global::System.Data.DataColumn("dblEEPerAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEEPerAVCValue);
                this.columndblGovPenContribution = new global::System.Data.DataColumn("dblGovPenContribution", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGovPenContribution);
                this.columnlngFKPaymentSource = new global::System.Data.DataColumn("lngFKPaymentSource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPaymentSource);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
                this.columnlngFKAEGroup = new global::System.Data.DataColumn("lngFKAEGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAEGroup);
                this.columnblnERNISavingIncluded = new global::System.Data.DataColumn("blnERNISavingIncluded", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnERNISavingIncluded);
                this.columnstrScheduleRefNumber = new global::System.Data.DataColumn("strScheduleRefNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrScheduleRefNumber);
            }

            public tblPayPensionFundRow NewtblPayPensionFundRow() { return ((tblPayPensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayPensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayPensionFundRow); }
        }

        public partial class tblPayPensionFundRow : global::System.Data.DataRow {
            private tblPayPensionFundDataTable tabletblPayPensionFund;

            internal tblPayPensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayPensionFund = ((tblPayPensionFundDataTable)(this.Table)); }

            public int lngPKPayPensionFund {
                get {
                    try { return ((int)(this[this.tabletblPayPensionFund.lngPKPayPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayPensionFund' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.lngPKPayPensionFundColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayPensionFund.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.lngFKPayColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblPayPensionFund.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.lngFKPensionFundColumn] = value; }
            }

            public int lngFKLUPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblPayPensionFund.lngFKLUPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPensionSchemeType' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.lngFKLUPensionSchemeTypeColumn] = value; }
            }

            public string strEmployeeSchemeRef {
                get {
                    try { return ((string)(this[this.tabletblPayPensionFund.strEmployeeSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeSchemeRef' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.strEmployeeSchemeRefColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblMPEEColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblMPERColumn] = value; }
            }

            public bool blnMainPension {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnMainPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMainPension' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnMainPensionColumn] = value; }
            }

            public bool blnEmployeePercentage {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnEmployeePercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeePercentage' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnEmployeePercentageColumn] = value; }
            }

            public bool blnEmployerPercentage {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnEmployerPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployerPercentage' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnEmployerPercentageColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblErPercentColumn] = value; }
            }

            public bool blnLimits {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnLimitsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLimits' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnLimitsColumn] = value; }
            }

            public bool blnEmployerPaysEeNIRebate {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnEmployerPaysEeNIRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployerPaysEeNIRebate' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnEmployerPaysEeNIRebateColumn] = value; }
            }

            public double dblEePensionablePay {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblEePensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePensionablePay' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblEePensionablePayColumn] = value; }
            }

            public double dblErPensionablePay {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblErPensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPensionablePay' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblErPensionablePayColumn] = value; }
            }

            public bool blnAEPension {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEPension' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnAEPensionColumn] = value; }
            }

            public bool blnEeAVCPercentage {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnEeAVCPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAVCPercentage' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnEeAVCPercentageColumn] = value; }
            }

            public double dblEmpAVCValue {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblEmpAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAVCValue' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblEmpAVCValueColumn] = value; }
            }

            public double dblEEPerAVCValue {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblEEPerAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEEPerAVCValue' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblEEPerAVCValueColumn] = value; }
            }

            public double dblGovPenContribution {
                get {
                    try { return ((double)(this[this.tabletblPayPensionFund.dblGovPenContributionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGovPenContribution' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.dblGovPenContributionColumn] = value; }
            }

            public int lngFKPaymentSource {
                get {
                    try { return ((int)(this[this.tabletblPayPensionFund.lngFKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPaymentSource' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.lngFKPaymentSourceColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnSalaryExchangeColumn] = value; }
            }

            public int lngFKAEGroup {
                get {
                    try { return ((int)(this[this.tabletblPayPensionFund.lngFKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAEGroup' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.lngFKAEGroupColumn] = value; }
            }

            public bool blnERNISavingIncluded {
                get {
                    try { return ((bool)(this[this.tabletblPayPensionFund.blnERNISavingIncludedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnERNISavingIncluded' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.blnERNISavingIncludedColumn] = value; }
            }

            public string strScheduleRefNumber {
                get {
                    try { return ((string)(this[this.tabletblPayPensionFund.strScheduleRefNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strScheduleRefNumber' in table 'tblPayPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPayPensionFund.strScheduleRefNumberColumn] = value; }
            }
        }
    }
}
