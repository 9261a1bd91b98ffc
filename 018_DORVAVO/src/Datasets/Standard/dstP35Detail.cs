// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstP35Detail : global::System.Data.DataSet {
        private tblP35DetailDataTable tabletblP35Detail;

        public dstP35Detail() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblP35DetailDataTable tblP35Detail { get { return this.tabletblP35Detail; } }

        public override global::System.Data.DataSet Clone() {
            dstP35Detail cln = ((dstP35Detail)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblP35Detail = ((tblP35DetailDataTable)(base.Tables["tblP35Detail"]));
            if ((this.tabletblP35Detail != null)) {
                this.tabletblP35Detail.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstP35Detail";
            this.tabletblP35Detail = new tblP35DetailDataTable();
            base.Tables.Add(this.tabletblP35Detail);
        }

        public partial class tblP35DetailDataTable : global::System.Data.TypedTableBase<tblP35DetailRow> {
            private global::System.Data.DataColumn columnlngPKP35Detail;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columndblSAPRecovered;
            private global::System.Data.DataColumn columndblSAPCompensation;
            private global::System.Data.DataColumn columndblSMPRecovered;
            private global::System.Data.DataColumn columndblSMPCompensation;
            private global::System.Data.DataColumn columndblSPPRecovered;
            private global::System.Data.DataColumn columndblSPPCompensation;
            private global::System.Data.DataColumn columndblSSPRecovered;
            private global::System.Data.DataColumn columndblStatutoryFunding;
            private global::System.Data.DataColumn columndblCISDeductions;
            private global::System.Data.DataColumn columndblSubContractorDeductions;
            private global::System.Data.DataColumn columndblTaxNIAlreadyPaid;
            private global::System.Data.DataColumn columndblTaxAdvance;
            private global::System.Data.DataColumn columndblTaxCreditFunding;
            private global::System.Data.DataColumn columndblTaxCredits;
            private global::System.Data.DataColumn columndblTotalNICs;
            private global::System.Data.DataColumn columndblTotalTax;
            private global::System.Data.DataColumn columndblTotalTaxandNIC;
            private global::System.Data.DataColumn columndblTotalSLoan;
            private global::System.Data.DataColumn columndblIncentivePayment;
            private global::System.Data.DataColumn columnblnP14Enclosed;
            private global::System.Data.DataColumn columnblnFormForEveryone;
            private global::System.Data.DataColumn columnblnFreeOfTaxPayments;
            private global::System.Data.DataColumn columnblnExpensesorBenefits;
            private global::System.Data.DataColumn columnblnEmpOutOfUK;
            private global::System.Data.DataColumn columnblnEmpOutOfUKIsInc;
            private global::System.Data.DataColumn columnblnEmpPaidtoThirdParty;
            private global::System.Data.DataColumn columnblnEmpPaidtoThirdPartyIsInc;
            private global::System.Data.DataColumn columnblnServicePayments;
            private global::System.Data.DataColumn columnblnServicePaymentsIsInc;
            private global::System.Data.DataColumn columnlngNoParts;
            private global::System.Data.DataColumn columnblnP38ADue;
            private global::System.Data.DataColumn columnblnP11DDue;
            private global::System.Data.DataColumn columndblOSPPRecovered;
            private global::System.Data.DataColumn columndblOSPPCompensation;
            private global::System.Data.DataColumn columndblASPPRecovered;
            private global::System.Data.DataColumn columndblASPPCompensation;

            public tblP35DetailDataTable() {
                this.TableName = "tblP35Detail";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKP35DetailColumn { get { return this.columnlngPKP35Detail; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn dblSAPRecoveredColumn { get { return this.columndblSAPRecovered; } }
            public global::System.Data.DataColumn dblSAPCompensationColumn { get { return this.columndblSAPCompensation; } }
            public global::System.Data.DataColumn dblSMPRecoveredColumn { get { return this.columndblSMPRecovered; } }
            public global::System.Data.DataColumn dblSMPCompensationColumn { get { return this.columndblSMPCompensation; } }
            public global::System.Data.DataColumn dblSPPRecoveredColumn { get { return this.columndblSPPRecovered; } }
            public global::System.Data.DataColumn dblSPPCompensationColumn { get { return this.columndblSPPCompensation; } }
            public global::System.Data.DataColumn dblSSPRecoveredColumn { get { return this.columndblSSPRecovered; } }
            public global::System.Data.DataColumn dblStatutoryFundingColumn { get { return this.columndblStatutoryFunding; } }
            public global::System.Data.DataColumn dblCISDeductionsColumn { get { return this.columndblCISDeductions; } }
            public global::System.Data.DataColumn dblSubContractorDeductionsColumn { get { return this.columndblSubContractorDeductions; } }
            public global::System.Data.DataColumn dblTaxNIAlreadyPaidColumn { get { return this.columndblTaxNIAlreadyPaid; } }
            public global::System.Data.DataColumn dblTaxAdvanceColumn { get { return this.columndblTaxAdvance; } }
            public global::System.Data.DataColumn dblTaxCreditFundingColumn { get { return this.columndblTaxCreditFunding; } }
            public global::System.Data.DataColumn dblTaxCreditsColumn { get { return this.columndblTaxCredits; } }
            public global::System.Data.DataColumn dblTotalNICsColumn { get { return this.columndblTotalNICs; } }
            public global::System.Data.DataColumn dblTotalTaxColumn { get { return this.columndblTotalTax; } }
            public global::System.Data.DataColumn dblTotalTaxandNICColumn { get { return this.columndblTotalTaxandNIC; } }
            public global::System.Data.DataColumn dblTotalSLoanColumn { get { return this.columndblTotalSLoan; } }
            public global::System.Data.DataColumn dblIncentivePaymentColumn { get { return this.columndblIncentivePayment; } }
            public global::System.Data.DataColumn blnP14EnclosedColumn { get { return this.columnblnP14Enclosed; } }
            public global::System.Data.DataColumn blnFormForEveryoneColumn { get { return this.columnblnFormForEveryone; } }
            public global::System.Data.DataColumn blnFreeOfTaxPaymentsColumn { get { return this.columnblnFreeOfTaxPayments; } }
            public global::System.Data.DataColumn blnExpensesorBenefitsColumn { get { return this.columnblnExpensesorBenefits; } }
            public global::System.Data.DataColumn blnEmpOutOfUKColumn { get { return this.columnblnEmpOutOfUK; } }
            public global::System.Data.DataColumn blnEmpOutOfUKIsIncColumn { get { return this.columnblnEmpOutOfUKIsInc; } }
            public global::System.Data.DataColumn blnEmpPaidtoThirdPartyColumn { get { return this.columnblnEmpPaidtoThirdParty; } }
            public global::System.Data.DataColumn blnEmpPaidtoThirdPartyIsIncColumn { get { return this.columnblnEmpPaidtoThirdPartyIsInc; } }
            public global::System.Data.DataColumn blnServicePaymentsColumn { get { return this.columnblnServicePayments; } }
            public global::System.Data.DataColumn blnServicePaymentsIsIncColumn { get { return this.columnblnServicePaymentsIsInc; } }
            public global::System.Data.DataColumn lngNoPartsColumn { get { return this.columnlngNoParts; } }
            public global::System.Data.DataColumn blnP38ADueColumn { get { return this.columnblnP38ADue; } }
            public global::System.Data.DataColumn blnP11DDueColumn { get { return this.columnblnP11DDue; } }
            public global::System.Data.DataColumn dblOSPPRecoveredColumn { get { return this.columndblOSPPRecovered; } }
            public global::System.Data.DataColumn dblOSPPCompensationColumn { get { return this.columndblOSPPCompensation; } }
            public global::System.Data.DataColumn dblASPPRecoveredColumn { get { return this.columndblASPPRecovered; } }
            public global::System.Data.DataColumn dblASPPCompensationColumn { get { return this.columndblASPPCompensation; } }

            public int Count { get { return this.Rows.Count; } }

            public tblP35DetailRow this[int index] { get { return ((tblP35DetailRow)(this.Rows[index])); } }

            public void AddtblP35DetailRow(tblP35DetailRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblP35DetailDataTable cln = ((tblP35DetailDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblP35DetailDataTable(); }

            internal void InitVars() {
                this.columnlngPKP35Detail = base.Columns["lngPKP35Detail"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columndblSAPRecovered = base.Columns["dblSAPRecovered"];
                this.columndblSAPCompensation = base.Columns["dblSAPCompensation"];
                this.columndblSMPRecovered = base.Columns["dblSMPRecovered"];
                this.columndblSMPCompensation = base.Columns["dblSMPCompensation"];
                this.columndblSPPRecovered = base.Columns["dblSPPRecovered"];
                this.columndblSPPCompensation = base.Columns["dblSPPCompensation"];
                this.columndblSSPRecovered = base.Columns["dblSSPRecovered"];
                this.columndblStatutoryFunding = base.Columns["dblStatutoryFunding"];
                this.columndblCISDeductions = base.Columns["dblCISDeductions"];
                this.columndblSubContractorDeductions = base.Columns["dblSubContractorDeductions"];
                this.columndblTaxNIAlreadyPaid = base.Columns["dblTaxNIAlreadyPaid"];
                this.columndblTaxAdvance = base.Columns["dblTaxAdvance"];
                this.columndblTaxCreditFunding = base.Columns["dblTaxCreditFunding"];
                this.columndblTaxCredits = base.Columns["dblTaxCredits"];
                this.columndblTotalNICs = base.Columns["dblTotalNICs"];
                this.columndblTotalTax = base.Columns["dblTotalTax"];
                this.columndblTotalTaxandNIC = base.Columns["dblTotalTaxandNIC"];
                this.columndblTotalSLoan = base.Columns["dblTotalSLoan"];
                this.columndblIncentivePayment = base.Columns["dblIncentivePayment"];
                this.columnblnP14Enclosed = base.Columns["blnP14Enclosed"];
                this.columnblnFormForEveryone = base.Columns["blnFormForEveryone"];
                this.columnblnFreeOfTaxPayments = base.Columns["blnFreeOfTaxPayments"];
                this.columnblnExpensesorBenefits = base.Columns["blnExpensesorBenefits"];
                this.columnblnEmpOutOfUK = base.Columns["blnEmpOutOfUK"];
                this.columnblnEmpOutOfUKIsInc = base.Columns["blnEmpOutOfUKIsInc"];
                this.columnblnEmpPaidtoThirdParty = base.Columns["blnEmpPaidtoThirdParty"];
                this.columnblnEmpPaidtoThirdPartyIsInc = base.Columns["blnEmpPaidtoThirdPartyIsInc"];
                this.columnblnServicePayments = base.Columns["blnServicePayments"];
                this.columnblnServicePaymentsIsInc = base.Columns["blnServicePaymentsIsInc"];
                this.columnlngNoParts = base.Columns["lngNoParts"];
                this.columnblnP38ADue = base.Columns["blnP38ADue"];
                this.columnblnP11DDue = base.Columns["blnP11DDue"];
                this.columndblOSPPRecovered = base.Columns["dblOSPPRecovered"];
                this.columndblOSPPCompensation = base.Columns["dblOSPPCompensation"];
                this.columndblASPPRecovered = base.Columns["dblASPPRecovered"];
                this.columndblASPPCompensation = base.Columns["dblASPPCompensation"];
            }

            private void InitClass() {
                this.columnlngPKP35Detail = new global::System.Data.DataColumn("lngPKP35Detail", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKP35Detail);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columndblSAPRecovered = new global::System.Data.DataColumn("dblSAPRecovered", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPRecovered);
                this.columndblSAPCompensation = new global::System.Data.DataColumn("dblSAPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPCompensation);
                this.columndblSMPRecovered = new global::System.Data.DataColumn("dblSMPRecovered", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPRecovered);
                this.columndblSMPCompensation = new global::System.Data.DataColumn("dblSMPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPCompensation);
                this.columndblSPPRecovered = new global::System.Data.DataColumn("dblSPPRecovered", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPPRecovered);
                this.columndblSPPCompensation = new global::System.Data.DataColumn("dblSPPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPPCompensation);
                this.columndblSSPRecovered = new global::System.Data.DataColumn("dblSSPRecovered", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPRecovered);
                this.columndblStatutoryFunding = new global::System.Data.DataColumn("dblStatutoryFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStatutoryFunding);
                this.columndblCISDeductions = new global::System.Data.DataColumn("dblCISDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCISDeductions);
                this.columndblSubContractorDeductions = new global::System.Data.DataColumn("dblSubContractorDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubContractorDeductions);
                this.columndblTaxNIAlreadyPaid = new global::System.Data.DataColumn("dblTaxNIAlreadyPaid", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxNIAlreadyPaid);
                this.columndblTaxAdvance = new global::System.Data.DataColumn("dblTaxAdvance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxAdvance);
                this.columndblTaxCreditFunding = new global::System.Data.DataColumn("dblTaxCreditFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxCreditFunding);
                this.columndblTaxCredits = new global::System.Data.DataColumn("dblTaxCredits", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxCredits);
                this.columndblTotalNICs = new global::System.Data.DataColumn("dblTotalNICs", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalNICs);
                this.columndblTotalTax = new global::System.Data.DataColumn("dblTotalTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalTax);
                this.columndblTotalTaxandNIC = new global::System.Data.DataColumn("dblTotalTaxandNIC", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalTaxandNIC);
                this.columndblTotalSLoan = new global::System.Data.DataColumn("dblTotalSLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalSLoan);
                this.columndblIncentivePayment = new global::System.Data.DataColumn("dblIncentivePayment", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblIncentivePayment);
                this.columnblnP14Enclosed = new global::System.Data.DataColumn("blnP14Enclosed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP14Enclosed);
                this.columnblnFormForEveryone = new global::System.Data.DataColumn("blnFormForEveryone", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFormForEveryone);
                this.columnblnFreeOfTaxPayments = new global::System.Data.DataColumn("blnFreeOfTaxPayments", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFreeOfTaxPayments);
                this.columnblnExpensesorBenefits = new global::System.Data.DataColumn("blnExpensesorBenefits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExpensesorBenefits);
                this.columnblnEmpOutOfUK = new global::System.Data.DataColumn("blnEmpOutOfUK", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpOutOfUK);
                this.columnblnEmpOutOfUKIsInc = new global::System.Data.DataColumn("blnEmpOutOfUKIsInc", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpOutOfUKIsInc);
                this.columnblnEmpPaidtoThirdParty = new global::System.Data.DataColumn("blnEmpPaidtoThirdParty", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpPaidtoThirdParty);
                this.columnblnEmpPaidtoThirdPartyIsInc = new global::System.Data.DataColumn("blnEmpPaidtoThirdPartyIsInc", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpPaidtoThirdPartyIsInc);
                this.columnblnServicePayments = new global::System.Data.DataColumn("blnServicePayments", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnServicePayments);
                this.columnblnServicePaymentsIsInc = new global::System.Data.DataColumn("blnServicePaymentsIsInc", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnServicePaymentsIsInc);
                this.columnlngNoParts = new global::System.Data.DataColumn("lngNoParts", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNoParts);
                this.columnblnP38ADue = new global::System.Data.DataColumn("blnP38ADue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP38ADue);
                this.columnblnP11DDue = new global::System.Data.DataColumn("blnP11DDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP11DDue);
                this.columndblOSPPRecovered = new global::System.Data.DataColumn("dblOSPPRecovered", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPRecovered);
                this.columndblOSPPCompensation = new global::System.Data.DataColumn("dblOSPPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPCompensation);
                this.columndblASPPRecovered = new global::System.Data.DataColumn("dblASPPRecovered", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPRecovered);
                this.columndblASPPCompensation = new global::System.Data.DataColumn("dblASPPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPCompensation);
            }

            public tblP35DetailRow NewtblP35DetailRow() { return ((tblP35DetailRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblP35DetailRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblP35DetailRow); }
        }

        public partial class tblP35DetailRow : global::System.Data.DataRow {
            private tblP35DetailDataTable tabletblP35Detail;

            internal tblP35DetailRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblP35Detail = ((tblP35DetailDataTable)(this.Table)); }

            public int lngPKP35Detail {
                get {
                    try { return ((int)(this[this.tabletblP35Detail.lngPKP35DetailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKP35Detail' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.lngPKP35DetailColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblP35Detail.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.lngFKCompanyColumn] = value; }
            }

            public double dblSAPRecovered {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSAPRecoveredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPRecovered' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSAPRecoveredColumn] = value; }
            }

            public double dblSAPCompensation {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSAPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPCompensation' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSAPCompensationColumn] = value; }
            }

            public double dblSMPRecovered {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSMPRecoveredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPRecovered' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSMPRecoveredColumn] = value; }
            }

            public double dblSMPCompensation {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSMPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPCompensation' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSMPCompensationColumn] = value; }
            }

            public double dblSPPRecovered {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSPPRecoveredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPRecovered' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSPPRecoveredColumn] = value; }
            }

            public double dblSPPCompensation {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPCompensation' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSPPCompensationColumn] = value; }
            }

            public double dblSSPRecovered {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSSPRecoveredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPRecovered' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSSPRecoveredColumn] = value; }
            }

            public double dblStatutoryFunding {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblStatutoryFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStatutoryFunding' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblStatutoryFundingColumn] = value; }
            }

            public double dblCISDeductions {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblCISDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCISDeductions' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblCISDeductionsColumn] = value; }
            }

            public double dblSubContractorDeductions {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblSubContractorDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorDeductions' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblSubContractorDeductionsColumn] = value; }
            }

            public double dblTaxNIAlreadyPaid {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTaxNIAlreadyPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxNIAlreadyPaid' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTaxNIAlreadyPaidColumn] = value; }
            }

            public double dblTaxAdvance {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTaxAdvanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxAdvance' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTaxAdvanceColumn] = value; }
            }

            public double dblTaxCreditFunding {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTaxCreditFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCreditFunding' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTaxCreditFundingColumn] = value; }
            }

            public double dblTaxCredits {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTaxCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTaxCreditsColumn] = value; }
            }

            public double dblTotalNICs {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTotalNICsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalNICs' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTotalNICsColumn] = value; }
            }

            public double dblTotalTax {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTotalTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalTax' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTotalTaxColumn] = value; }
            }

            public double dblTotalTaxandNIC {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTotalTaxandNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalTaxandNIC' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTotalTaxandNICColumn] = value; }
            }

            public double dblTotalSLoan {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblTotalSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalSLoan' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblTotalSLoanColumn] = value; }
            }

            public double dblIncentivePayment {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblIncentivePaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblIncentivePayment' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblIncentivePaymentColumn] = value; }
            }

            public bool blnP14Enclosed {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnP14EnclosedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP14Enclosed' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnP14EnclosedColumn] = value; }
            }

            public bool blnFormForEveryone {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnFormForEveryoneColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFormForEveryone' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnFormForEveryoneColumn] = value; }
            }

            public bool blnFreeOfTaxPayments {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnFreeOfTaxPaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFreeOfTaxPayments' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnFreeOfTaxPaymentsColumn] = value; }
            }

            public bool blnExpensesorBenefits {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnExpensesorBenefitsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExpensesorBenefits' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnExpensesorBenefitsColumn] = value; }
            }

            public bool blnEmpOutOfUK {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnEmpOutOfUKColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpOutOfUK' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnEmpOutOfUKColumn] = value; }
            }

            public bool blnEmpOutOfUKIsInc {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnEmpOutOfUKIsIncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpOutOfUKIsInc' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnEmpOutOfUKIsIncColumn] = value; }
            }

            public bool blnEmpPaidtoThirdParty {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnEmpPaidtoThirdPartyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpPaidtoThirdParty' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnEmpPaidtoThirdPartyColumn] = value; }
            }

            public bool blnEmpPaidtoThirdPartyIsInc {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnEmpPaidtoThirdPartyIsIncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpPaidtoThirdPartyIsInc' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnEmpPaidtoThirdPartyIsIncColumn] = value; }
            }

            public bool blnServicePayments {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnServicePaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnServicePayments' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnServicePaymentsColumn] = value; }
            }

            public bool blnServicePaymentsIsInc {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnServicePaymentsIsIncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnServicePaymentsIsInc' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnServicePaymentsIsIncColumn] = value; }
            }

            public int lngNoParts {
                get {
                    try { return ((int)(this[this.tabletblP35Detail.lngNoPartsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNoParts' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.lngNoPartsColumn] = value; }
            }

            public bool blnP38ADue {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnP38ADueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP38ADue' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnP38ADueColumn] = value; }
            }

            public bool blnP11DDue {
                get {
                    try { return ((bool)(this[this.tabletblP35Detail.blnP11DDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11DDue' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.blnP11DDueColumn] = value; }
            }

            public double dblOSPPRecovered {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblOSPPRecoveredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPRecovered' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblOSPPRecoveredColumn] = value; }
            }

            public double dblOSPPCompensation {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblOSPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPCompensation' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblOSPPCompensationColumn] = value; }
            }

            public double dblASPPRecovered {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblASPPRecoveredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPRecovered' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblASPPRecoveredColumn] = value; }
            }

            public double dblASPPCompensation {
                get {
                    try { return ((double)(this[this.tabletblP35Detail.dblASPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPCompensation' in table 'tblP35Detail' is DBNull.", e); }
                }
                set { this[this.tabletblP35Detail.dblASPPCompensationColumn] = value; }
            }
        }
    }
}
