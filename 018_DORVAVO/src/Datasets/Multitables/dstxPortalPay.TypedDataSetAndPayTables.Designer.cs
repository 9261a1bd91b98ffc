// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Multitables {

    public partial class dstxPortalPay : global::System.Data.DataSet {
        private tblPortalPayDataTable tabletblPortalPay;
        private tblPortalPayAdditionDeductionDataTable tabletblPortalPayAdditionDeduction;
        private tblPortalPayHolidayDataTable tabletblPortalPayHoliday;
        private tblPortalPayNIDataTable tabletblPortalPayNI;
        private tblPortalPayPensionFundDataTable tabletblPortalPayPensionFund;
        private tblPortalPaySAPDataTable tabletblPortalPaySAP;
        private tblPortalPaySMPDataTable tabletblPortalPaySMP;
        private tblPortalPaySPPDataTable tabletblPortalPaySPP;
        private tblPortalPaySharedPLDataTable tabletblPortalPaySharedPL;
        private tblPortalPaySickDataTable tabletblPortalPaySick;

        public dstxPortalPay() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPortalPayDataTable tblPortalPay { get { return this.tabletblPortalPay; } }

        public tblPortalPayAdditionDeductionDataTable tblPortalPayAdditionDeduction { get { return this.tabletblPortalPayAdditionDeduction; } }

        public tblPortalPayHolidayDataTable tblPortalPayHoliday { get { return this.tabletblPortalPayHoliday; } }

        public tblPortalPayNIDataTable tblPortalPayNI { get { return this.tabletblPortalPayNI; } }

        public tblPortalPayPensionFundDataTable tblPortalPayPensionFund { get { return this.tabletblPortalPayPensionFund; } }

        public tblPortalPaySAPDataTable tblPortalPaySAP { get { return this.tabletblPortalPaySAP; } }

        public tblPortalPaySMPDataTable tblPortalPaySMP { get { return this.tabletblPortalPaySMP; } }

        public tblPortalPaySPPDataTable tblPortalPaySPP { get { return this.tabletblPortalPaySPP; } }

        public tblPortalPaySharedPLDataTable tblPortalPaySharedPL { get { return this.tabletblPortalPaySharedPL; } }

        public tblPortalPaySickDataTable tblPortalPaySick { get { return this.tabletblPortalPaySick; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPay cln = ((dstxPortalPay)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPortalPay = ((tblPortalPayDataTable)(base.Tables["tblPortalPay"]));
            if ((this.tabletblPortalPay != null)) {
                this.tabletblPortalPay.InitVars();
            }
            this.tabletblPortalPayAdditionDeduction = ((tblPortalPayAdditionDeductionDataTable)(base.Tables["tblPortalPayAdditionDeduction"]));
            if ((this.tabletblPortalPayAdditionDeduction != null)) {
                this.tabletblPortalPayAdditionDeduction.InitVars();
            }
            this.tabletblPortalPayHoliday = ((tblPortalPayHolidayDataTable)(base.Tables["tblPortalPayHoliday"]));
            if ((this.tabletblPortalPayHoliday != null)) {
                this.tabletblPortalPayHoliday.InitVars();
            }
            this.tabletblPortalPayNI = ((tblPortalPayNIDataTable)(base.Tables["tblPortalPayNI"]));
            if ((this.tabletblPortalPayNI != null)) {
                this.tabletblPortalPayNI.InitVars();
            }
            this.tabletblPortalPayPensionFund = ((tblPortalPayPensionFundDataTable)(base.Tables["tblPortalPayPensionFund"]));
            if ((this.tabletblPortalPayPensionFund != null)) {
                this.tabletblPortalPayPensionFund.InitVars();
            }
            this.tabletblPortalPaySAP = ((tblPortalPaySAPDataTable)(base.Tables["tblPortalPaySAP"]));
            if ((this.tabletblPortalPaySAP != null)) {
                this.tabletblPortalPaySAP.InitVars();
            }
            this.tabletblPortalPaySMP = ((tblPortalPaySMPDataTable)(base.Tables["tblPortalPaySMP"]));
            if ((this.tabletblPortalPaySMP != null)) {
                this.tabletblPortalPaySMP.InitVars();
            }
            this.tabletblPortalPaySPP = ((tblPortalPaySPPDataTable)(base.Tables["tblPortalPaySPP"]));
            if ((this.tabletblPortalPaySPP != null)) {
                this.tabletblPortalPaySPP.InitVars();
            }
            this.tabletblPortalPaySharedPL = ((tblPortalPaySharedPLDataTable)(base.Tables["tblPortalPaySharedPL"]));
            if ((this.tabletblPortalPaySharedPL != null)) {
                this.tabletblPortalPaySharedPL.InitVars();
            }
            this.tabletblPortalPaySick = ((tblPortalPaySickDataTable)(base.Tables["tblPortalPaySick"]));
            if ((this.tabletblPortalPaySick != null)) {
                this.tabletblPortalPaySick.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPay";
            this.tabletblPortalPay = new tblPortalPayDataTable();
            base.Tables.Add(this.tabletblPortalPay);
            this.tabletblPortalPayAdditionDeduction = new tblPortalPayAdditionDeductionDataTable();
            base.Tables.Add(this.tabletblPortalPayAdditionDeduction);
            this.tabletblPortalPayHoliday = new tblPortalPayHolidayDataTable();
            base.Tables.Add(this.tabletblPortalPayHoliday);
            this.tabletblPortalPayNI = new tblPortalPayNIDataTable();
            base.Tables.Add(this.tabletblPortalPayNI);
            this.tabletblPortalPayPensionFund = new tblPortalPayPensionFundDataTable();
            base.Tables.Add(this.tabletblPortalPayPensionFund);
            this.tabletblPortalPaySAP = new tblPortalPaySAPDataTable();
            base.Tables.Add(this.tabletblPortalPaySAP);
            this.tabletblPortalPaySMP = new tblPortalPaySMPDataTable();
            base.Tables.Add(this.tabletblPortalPaySMP);
            this.tabletblPortalPaySPP = new tblPortalPaySPPDataTable();
            base.Tables.Add(this.tabletblPortalPaySPP);
            this.tabletblPortalPaySharedPL = new tblPortalPaySharedPLDataTable();
            base.Tables.Add(this.tabletblPortalPaySharedPL);
            this.tabletblPortalPaySick = new tblPortalPaySickDataTable();
            base.Tables.Add(this.tabletblPortalPaySick);
        }

        public partial class tblPortalPayDataTable {
            private global::System.Data.DataColumn columnlngWPKPay;
            private global::System.Data.DataColumn columnlngPKPay;
            private global::System.Data.DataColumn columnlngWFKEmployee;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKDivision;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnlngFKLocation;
            private global::System.Data.DataColumn columnlngFKLUTaxYear;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnlngFKLUNICode;
            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;
            private global::System.Data.DataColumn columnblnQPayMode;
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columnstrTaxCode;
            private global::System.Data.DataColumn columnblnCumulativeTaxBasis;
            private global::System.Data.DataColumn columnblnDirector;
            private global::System.Data.DataColumn columndtmDirectorDate;
            private global::System.Data.DataColumn columndblBFNIEarnings;
            private global::System.Data.DataColumn columndblBFNIGrs;
            private global::System.Data.DataColumn columndblBFSSP;
            private global::System.Data.DataColumn columndblBFSMP;
            private global::System.Data.DataColumn columndblBFSPP;
            private global::System.Data.DataColumn columndblBFSAP;
            private global::System.Data.DataColumn columndblBFSLoan;
            private global::System.Data.DataColumn columndblBFWFTC;
            private global::System.Data.DataColumn columndblP45GP;
            private global::System.Data.DataColumn columndblP45Tax;
            private global::System.Data.DataColumn columndblBFGP;
            private global::System.Data.DataColumn columndblBFTax;
            private global::System.Data.DataColumn columndblBFKTax;
            private global::System.Data.DataColumn columndblBFRound;
            private global::System.Data.DataColumn columndblBFHolsTaken;
            private global::System.Data.DataColumn columndblBasicHrs;
            private global::System.Data.DataColumn columndblBasicRate;
            private global::System.Data.DataColumn columndblBasicPay;
            private global::System.Data.DataColumn columndblProRataDaysWorked;
            private global::System.Data.DataColumn columndblProRataDaysInPeriod;
            private global::System.Data.DataColumn columnlngSSPDays;
            private global::System.Data.DataColumn columndblSSPAmount;
            private global::System.Data.DataColumn columnlngSSPStdDays;
            private global::System.Data.DataColumn columnlngSSPBasicAdj;
            private global::System.Data.DataColumn columndblSSP;
            private global::System.Data.DataColumn columndblSMP;
            private global::System.Data.DataColumn columndblSPP;
            private global::System.Data.DataColumn columndblSAP;
            private global::System.Data.DataColumn columndblSMPReclaim;
            private global::System.Data.DataColumn columndblHolDays;
            private global::System.Data.DataColumn columnblnCalculateStudentLoan;
            private global::System.Data.DataColumn columndblSLoanDedn;
            private global::System.Data.DataColumn columndblNICars;
            private global::System.Data.DataColumn columndblTaxGrs;
            private global::System.Data.DataColumn columndblNIEE;
            private global::System.Data.DataColumn columndblNIER;
            private global::System.Data.DataColumn columndblNITotal;
            private global::System.Data.DataColumn columndblNIEeRebate;
            private global::System.Data.DataColumn columndblNIErRebate;
            private global::System.Data.DataColumn columndblTax;
            private global::System.Data.DataColumn columndblNIEeRefund;
            private global::System.Data.DataColumn columndblNIErRefund;
            private global::System.Data.DataColumn columnstrNIRefundNICode;
            private global::System.Data.DataColumn columndblNetPay;
            private global::System.Data.DataColumn columndblPayForPeriod;
            private global::System.Data.DataColumn columndblPayCF;
            private global::System.Data.DataColumn columnlngCFPeriods;
            private global::System.Data.DataColumn columndblKTaxUnpaid;
            private global::System.Data.DataColumn columndblGrossPay;
            private global::System.Data.DataColumn columndblTaxCredits;
            private global::System.Data.DataColumn columndblPensionablePay;
            private global::System.Data.DataColumn columndblPensionDeductions;
            private global::System.Data.DataColumn columndblOtherDeductions;
            private global::System.Data.DataColumn columndblCFRound;
            private global::System.Data.DataColumn columnlngNoWksPay;
            private global::System.Data.DataColumn columnblnGrossToNet;
            private global::System.Data.DataColumn columnblnExactNICMethod;
            private global::System.Data.DataColumn columnlngPayStatus;
            private global::System.Data.DataColumn columnlngFKPayBackProcessFirst;
            private global::System.Data.DataColumn columnlngFKPayBackProcessPrevious;
            private global::System.Data.DataColumn columnlngFKPayBackProcessNext;
            private global::System.Data.DataColumn columndtmCreationDate;
            private global::System.Data.DataColumn columnblnPrintAssistantRecord;
            private global::System.Data.DataColumn columndblSPPReclaim;
            private global::System.Data.DataColumn columndblSAPReclaim;
            private global::System.Data.DataColumn columndblHolidayPayCredits;
            private global::System.Data.DataColumn columnblnReportsIgnore;
            private global::System.Data.DataColumn columndblCFHolsTaken;
            private global::System.Data.DataColumn columndblHolAllowance;
            private global::System.Data.DataColumn columnblnHolidayHours;
            private global::System.Data.DataColumn columndblCFTotalFreePayTD;
            private global::System.Data.DataColumn columndblCFTotalTaxablePayTD;
            private global::System.Data.DataColumn columndblBFTaxGrs;
            private global::System.Data.DataColumn columnlngNIRecalcFromPeriod;
            private global::System.Data.DataColumn columnblnPayslipPrinted;
            private global::System.Data.DataColumn columnblnP11NIPrinted;
            private global::System.Data.DataColumn columnblnP11TaxPrinted;
            private global::System.Data.DataColumn columnblnP11ComboPrinted;
            private global::System.Data.DataColumn columnblnP45Printed;
            private global::System.Data.DataColumn columnblnFinalPayment;
            private global::System.Data.DataColumn columnstrPayslipMessage;
            private global::System.Data.DataColumn columnlngChequeNumber;
            private global::System.Data.DataColumn columndblBFGrossPay;
            private global::System.Data.DataColumn columndblCFGrossPay;
            private global::System.Data.DataColumn columndblOSPP;
            private global::System.Data.DataColumn columndblASPP;
            private global::System.Data.DataColumn columndblOSPPReclaim;
            private global::System.Data.DataColumn columndblASPPReclaim;
            private global::System.Data.DataColumn columndblBFOSPP;
            private global::System.Data.DataColumn columndblBFASPP;
            private global::System.Data.DataColumn columnblnDirectorsNIApplied;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnstrBACSReference;
            private global::System.Data.DataColumn columndblQEPRP;
            private global::System.Data.DataColumn columndblDedTaxNIC;
            private global::System.Data.DataColumn columndblDedNoTaxNIC;
            private global::System.Data.DataColumn columndblDedTaxNoNIC;
            private global::System.Data.DataColumn columndblDedNoTaxNoNIC;
            private global::System.Data.DataColumn columndblUKlessForiegnTaxDeduction;
            private global::System.Data.DataColumn columnblnForiegnTaxDeduction;
            private global::System.Data.DataColumn columndblBFUKlessForiegnTaxDeduction;
            private global::System.Data.DataColumn columndblBFForeignTax;
            private global::System.Data.DataColumn columndblQualifyingEarnings;
            private global::System.Data.DataColumn columnlngLateSubmissionReason;
            private global::System.Data.DataColumn columnlngAEContZeroReason;
            private global::System.Data.DataColumn columndblErNICSaving;
            private global::System.Data.DataColumn columndblErNICReinvestment;
            private global::System.Data.DataColumn columnblnStarterInPeriod;
            private global::System.Data.DataColumn columnblnLeaverInPeriod;
            private global::System.Data.DataColumn columndtmPRPStartDate;
            private global::System.Data.DataColumn columndtmPRPEndDate;
            private global::System.Data.DataColumn columndblSharedPL;
            private global::System.Data.DataColumn columndblBFSharedPL;
            private global::System.Data.DataColumn columndblSharedPLReclaim;
            private global::System.Data.DataColumn columnlngEnmPortalRowStatus;
            private global::System.Data.DataColumn columndtmDatePayslipEmailed;
            private global::System.Data.DataColumn columndtmUpdateContributionSubmissionsSent;
            private global::System.Data.DataColumn columnlngenmPRPDefinition;
            private global::System.Data.DataColumn columnlngenmStudentLoanPlanType_1718;

            public tblPortalPayDataTable() {
                this.TableName = "tblPortalPay";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngWPKPayColumn { get { return this.columnlngWPKPay; } }
            public global::System.Data.DataColumn lngPKPayColumn { get { return this.columnlngPKPay; } }
            public global::System.Data.DataColumn lngWFKEmployeeColumn { get { return this.columnlngWFKEmployee; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKDivisionColumn { get { return this.columnlngFKDivision; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn lngFKLocationColumn { get { return this.columnlngFKLocation; } }
            public global::System.Data.DataColumn lngFKLUTaxYearColumn { get { return this.columnlngFKLUTaxYear; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn lngFKLUPaymentMethodColumn { get { return this.columnlngFKLUPaymentMethod; } }
            public global::System.Data.DataColumn blnQPayModeColumn { get { return this.columnblnQPayMode; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn strTaxCodeColumn { get { return this.columnstrTaxCode; } }
            public global::System.Data.DataColumn blnCumulativeTaxBasisColumn { get { return this.columnblnCumulativeTaxBasis; } }
            public global::System.Data.DataColumn blnDirectorColumn { get { return this.columnblnDirector; } }
            public global::System.Data.DataColumn dtmDirectorDateColumn { get { return this.columndtmDirectorDate; } }
            public global::System.Data.DataColumn dblBFNIEarningsColumn { get { return this.columndblBFNIEarnings; } }
            public global::System.Data.DataColumn dblBFNIGrsColumn { get { return this.columndblBFNIGrs; } }
            public global::System.Data.DataColumn dblBFSSPColumn { get { return this.columndblBFSSP; } }
            public global::System.Data.DataColumn dblBFSMPColumn { get { return this.columndblBFSMP; } }
            public global::System.Data.DataColumn dblBFSPPColumn { get { return this.columndblBFSPP; } }
            public global::System.Data.DataColumn dblBFSAPColumn { get { return this.columndblBFSAP; } }
            public global::System.Data.DataColumn dblBFSLoanColumn { get { return this.columndblBFSLoan; } }
            public global::System.Data.DataColumn dblBFWFTCColumn { get { return this.columndblBFWFTC; } }
            public global::System.Data.DataColumn dblP45GPColumn { get { return this.columndblP45GP; } }
            public global::System.Data.DataColumn dblP45TaxColumn { get { return this.columndblP45Tax; } }
            public global::System.Data.DataColumn dblBFGPColumn { get { return this.columndblBFGP; } }
            public global::System.Data.DataColumn dblBFTaxColumn { get { return this.columndblBFTax; } }
            public global::System.Data.DataColumn dblBFKTaxColumn { get { return this.columndblBFKTax; } }
            public global::System.Data.DataColumn dblBFRoundColumn { get { return this.columndblBFRound; } }
            public global::System.Data.DataColumn dblBFHolsTakenColumn { get { return this.columndblBFHolsTaken; } }
            public global::System.Data.DataColumn dblBasicHrsColumn { get { return this.columndblBasicHrs; } }
            public global::System.Data.DataColumn dblBasicRateColumn { get { return this.columndblBasicRate; } }
            public global::System.Data.DataColumn dblBasicPayColumn { get { return this.columndblBasicPay; } }
            public global::System.Data.DataColumn dblProRataDaysWorkedColumn { get { return this.columndblProRataDaysWorked; } }
            public global::System.Data.DataColumn dblProRataDaysInPeriodColumn { get { return this.columndblProRataDaysInPeriod; } }
            public global::System.Data.DataColumn lngSSPDaysColumn { get { return this.columnlngSSPDays; } }
            public global::System.Data.DataColumn dblSSPAmountColumn { get { return this.columndblSSPAmount; } }
            public global::System.Data.DataColumn lngSSPStdDaysColumn { get { return this.columnlngSSPStdDays; } }
            public global::System.Data.DataColumn lngSSPBasicAdjColumn { get { return this.columnlngSSPBasicAdj; } }
            public global::System.Data.DataColumn dblSSPColumn { get { return this.columndblSSP; } }
            public global::System.Data.DataColumn dblSMPColumn { get { return this.columndblSMP; } }
            public global::System.Data.DataColumn dblSPPColumn { get { return this.columndblSPP; } }
            public global::System.Data.DataColumn dblSAPColumn { get { return this.columndblSAP; } }
            public global::System.Data.DataColumn dblSMPReclaimColumn { get { return this.columndblSMPReclaim; } }
            public global::System.Data.DataColumn dblHolDaysColumn { get { return this.columndblHolDays; } }
            public global::System.Data.DataColumn blnCalculateStudentLoanColumn { get { return this.columnblnCalculateStudentLoan; } }
            public global::System.Data.DataColumn dblSLoanDednColumn { get { return this.columndblSLoanDedn; } }
            public global::System.Data.DataColumn dblNICarsColumn { get { return this.columndblNICars; } }
            public global::System.Data.DataColumn dblTaxGrsColumn { get { return this.columndblTaxGrs; } }
            public global::System.Data.DataColumn dblNIEEColumn { get { return this.columndblNIEE; } }
            public global::System.Data.DataColumn dblNIERColumn { get { return this.columndblNIER; } }
            public global::System.Data.DataColumn dblNITotalColumn { get { return this.columndblNITotal; } }
            public global::System.Data.DataColumn dblNIEeRebateColumn { get { return this.columndblNIEeRebate; } }
            public global::System.Data.DataColumn dblNIErRebateColumn { get { return this.columndblNIErRebate; } }
            public global::System.Data.DataColumn dblTaxColumn { get { return this.columndblTax; } }
            public global::System.Data.DataColumn dblNIEeRefundColumn { get { return this.columndblNIEeRefund; } }
            public global::System.Data.DataColumn dblNIErRefundColumn { get { return this.columndblNIErRefund; } }
            public global::System.Data.DataColumn strNIRefundNICodeColumn { get { return this.columnstrNIRefundNICode; } }
            public global::System.Data.DataColumn dblNetPayColumn { get { return this.columndblNetPay; } }
            public global::System.Data.DataColumn dblPayForPeriodColumn { get { return this.columndblPayForPeriod; } }
            public global::System.Data.DataColumn dblPayCFColumn { get { return this.columndblPayCF; } }
            public global::System.Data.DataColumn lngCFPeriodsColumn { get { return this.columnlngCFPeriods; } }
            public global::System.Data.DataColumn dblKTaxUnpaidColumn { get { return this.columndblKTaxUnpaid; } }
            public global::System.Data.DataColumn dblGrossPayColumn { get { return this.columndblGrossPay; } }
            public global::System.Data.DataColumn dblTaxCreditsColumn { get { return this.columndblTaxCredits; } }
            public global::System.Data.DataColumn dblPensionablePayColumn { get { return this.columndblPensionablePay; } }
            public global::System.Data.DataColumn dblPensionDeductionsColumn { get { return this.columndblPensionDeductions; } }
            public global::System.Data.DataColumn dblOtherDeductionsColumn { get { return this.columndblOtherDeductions; } }
            public global::System.Data.DataColumn dblCFRoundColumn { get { return this.columndblCFRound; } }
            public global::System.Data.DataColumn lngNoWksPayColumn { get { return this.columnlngNoWksPay; } }
            public global::System.Data.DataColumn blnGrossToNetColumn { get { return this.columnblnGrossToNet; } }
            public global::System.Data.DataColumn blnExactNICMethodColumn { get { return this.columnblnExactNICMethod; } }
            public global::System.Data.DataColumn lngPayStatusColumn { get { return this.columnlngPayStatus; } }
            public global::System.Data.DataColumn lngFKPayBackProcessFirstColumn { get { return this.columnlngFKPayBackProcessFirst; } }
            public global::System.Data.DataColumn lngFKPayBackProcessPreviousColumn { get { return this.columnlngFKPayBackProcessPrevious; } }
            public global::System.Data.DataColumn lngFKPayBackProcessNextColumn { get { return this.columnlngFKPayBackProcessNext; } }
            public global::System.Data.DataColumn dtmCreationDateColumn { get { return this.columndtmCreationDate; } }
            public global::System.Data.DataColumn blnPrintAssistantRecordColumn { get { return this.columnblnPrintAssistantRecord; } }
            public global::System.Data.DataColumn dblSPPReclaimColumn { get { return this.columndblSPPReclaim; } }
            public global::System.Data.DataColumn dblSAPReclaimColumn { get { return this.columndblSAPReclaim; } }
            public global::System.Data.DataColumn dblHolidayPayCreditsColumn { get { return this.columndblHolidayPayCredits; } }
            public global::System.Data.DataColumn blnReportsIgnoreColumn { get { return this.columnblnReportsIgnore; } }
            public global::System.Data.DataColumn dblCFHolsTakenColumn { get { return this.columndblCFHolsTaken; } }
            public global::System.Data.DataColumn dblHolAllowanceColumn { get { return this.columndblHolAllowance; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn dblCFTotalFreePayTDColumn { get { return this.columndblCFTotalFreePayTD; } }
            public global::System.Data.DataColumn dblCFTotalTaxablePayTDColumn { get { return this.columndblCFTotalTaxablePayTD; } }
            public global::System.Data.DataColumn dblBFTaxGrsColumn { get { return this.columndblBFTaxGrs; } }
            public global::System.Data.DataColumn lngNIRecalcFromPeriodColumn { get { return this.columnlngNIRecalcFromPeriod; } }
            public global::System.Data.DataColumn blnPayslipPrintedColumn { get { return this.columnblnPayslipPrinted; } }
            public global::System.Data.DataColumn blnP11NIPrintedColumn { get { return this.columnblnP11NIPrinted; } }
            public global::System.Data.DataColumn blnP11TaxPrintedColumn { get { return this.columnblnP11TaxPrinted; } }
            public global::System.Data.DataColumn blnP11ComboPrintedColumn { get { return this.columnblnP11ComboPrinted; } }
            public global::System.Data.DataColumn blnP45PrintedColumn { get { return this.columnblnP45Printed; } }
            public global::System.Data.DataColumn blnFinalPaymentColumn { get { return this.columnblnFinalPayment; } }
            public global::System.Data.DataColumn strPayslipMessageColumn { get { return this.columnstrPayslipMessage; } }
            public global::System.Data.DataColumn lngChequeNumberColumn { get { return this.columnlngChequeNumber; } }
            public global::System.Data.DataColumn dblBFGrossPayColumn { get { return this.columndblBFGrossPay; } }
            public global::System.Data.DataColumn dblCFGrossPayColumn { get { return this.columndblCFGrossPay; } }
            public global::System.Data.DataColumn dblOSPPColumn { get { return this.columndblOSPP; } }
            public global::System.Data.DataColumn dblASPPColumn { get { return this.columndblASPP; } }
            public global::System.Data.DataColumn dblOSPPReclaimColumn { get { return this.columndblOSPPReclaim; } }
            public global::System.Data.DataColumn dblASPPReclaimColumn { get { return this.columndblASPPReclaim; } }
            public global::System.Data.DataColumn dblBFOSPPColumn { get { return this.columndblBFOSPP; } }
            public global::System.Data.DataColumn dblBFASPPColumn { get { return this.columndblBFASPP; } }
            public global::System.Data.DataColumn blnDirectorsNIAppliedColumn { get { return this.columnblnDirectorsNIApplied; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn strBACSReferenceColumn { get { return this.columnstrBACSReference; } }
            public global::System.Data.DataColumn dblQEPRPColumn { get { return this.columndblQEPRP; } }
            public global::System.Data.DataColumn dblDedTaxNICColumn { get { return this.columndblDedTaxNIC; } }
            public global::System.Data.DataColumn dblDedNoTaxNICColumn { get { return this.columndblDedNoTaxNIC; } }
            public global::System.Data.DataColumn dblDedTaxNoNICColumn { get { return this.columndblDedTaxNoNIC; } }
            public global::System.Data.DataColumn dblDedNoTaxNoNICColumn { get { return this.columndblDedNoTaxNoNIC; } }
            public global::System.Data.DataColumn dblUKlessForiegnTaxDeductionColumn { get { return this.columndblUKlessForiegnTaxDeduction; } }
            public global::System.Data.DataColumn blnForiegnTaxDeductionColumn { get { return this.columnblnForiegnTaxDeduction; } }
            public global::System.Data.DataColumn dblBFUKlessForiegnTaxDeductionColumn { get { return this.columndblBFUKlessForiegnTaxDeduction; } }
            public global::System.Data.DataColumn dblBFForeignTaxColumn { get { return this.columndblBFForeignTax; } }
            public global::System.Data.DataColumn dblQualifyingEarningsColumn { get { return this.columndblQualifyingEarnings; } }
            public global::System.Data.DataColumn lngLateSubmissionReasonColumn { get { return this.columnlngLateSubmissionReason; } }
            public global::System.Data.DataColumn lngAEContZeroReasonColumn { get { return this.columnlngAEContZeroReason; } }
            public global::System.Data.DataColumn dblErNICSavingColumn { get { return this.columndblErNICSaving; } }
            public global::System.Data.DataColumn dblErNICReinvestmentColumn { get { return this.columndblErNICReinvestment; } }
            public global::System.Data.DataColumn blnStarterInPeriodColumn { get { return this.columnblnStarterInPeriod; } }
            public global::System.Data.DataColumn blnLeaverInPeriodColumn { get { return this.columnblnLeaverInPeriod; } }
            public global::System.Data.DataColumn dtmPRPStartDateColumn { get { return this.columndtmPRPStartDate; } }
            public global::System.Data.DataColumn dtmPRPEndDateColumn { get { return this.columndtmPRPEndDate; } }
            public global::System.Data.DataColumn dblSharedPLColumn { get { return this.columndblSharedPL; } }
            public global::System.Data.DataColumn dblBFSharedPLColumn { get { return this.columndblBFSharedPL; } }
            public global::System.Data.DataColumn dblSharedPLReclaimColumn { get { return this.columndblSharedPLReclaim; } }
            public global::System.Data.DataColumn lngEnmPortalRowStatusColumn { get { return this.columnlngEnmPortalRowStatus; } }
            public global::System.Data.DataColumn dtmDatePayslipEmailedColumn { get { return this.columndtmDatePayslipEmailed; } }
            public global::System.Data.DataColumn dtmUpdateContributionSubmissionsSentColumn { get { return this.columndtmUpdateContributionSubmissionsSent; } }
            public global::System.Data.DataColumn lngenmPRPDefinitionColumn { get { return this.columnlngenmPRPDefinition; } }
            public global::System.Data.DataColumn lngenmStudentLoanPlanType_1718Column { get { return this.columnlngenmStudentLoanPlanType_1718; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPortalPayRow this[int index] { get { return ((tblPortalPayRow)(this.Rows[index])); } }

            public tblPortalPayRow NewtblPortalPayRow() { return ((tblPortalPayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPayRow); }
        }

        public partial class tblPortalPayRow : global::System.Data.DataRow {
            private tblPortalPayDataTable tabletblPortalPay;

            internal tblPortalPayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPay = ((tblPortalPayDataTable)(this.Table)); }

            public int lngWPKPay {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngWPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngWPKPayColumn] = value; }
            }

            public int lngPKPay {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngPKPayColumn] = value; }
            }

            public int lngWFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngWFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKEmployee' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngWFKEmployeeColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKEmployeeColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKLocationColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKLUTaxYearColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKLUNICodeColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKLUPaymentMethodColumn] = value; }
            }

            public bool blnQPayMode {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnQPayModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnQPayModeColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngTaxWMColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngPayWMColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmPayDateColumn] = value; }
            }

            public string strTaxCode {
                get {
                    try { return ((string)(this[this.tabletblPortalPay.strTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.strTaxCodeColumn] = value; }
            }

            public bool blnCumulativeTaxBasis {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCumulativeTaxBasis' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnCumulativeTaxBasisColumn] = value; }
            }

            public bool blnDirector {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnDirectorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirector' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnDirectorColumn] = value; }
            }

            public global::System.DateTime dtmDirectorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmDirectorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmDirectorDateColumn] = value; }
            }

            public double dblBFNIEarnings {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFNIEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIEarnings' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFNIEarningsColumn] = value; }
            }

            public double dblBFNIGrs {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFNIGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIGrs' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFNIGrsColumn] = value; }
            }

            public double dblBFSSP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSSP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFSSPColumn] = value; }
            }

            public double dblBFSMP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSMP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFSMPColumn] = value; }
            }

            public double dblBFSPP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSPP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFSPPColumn] = value; }
            }

            public double dblBFSAP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSAP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFSAPColumn] = value; }
            }

            public double dblBFSLoan {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSLoan' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFSLoanColumn] = value; }
            }

            public double dblBFWFTC {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFWFTCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFWFTC' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFWFTCColumn] = value; }
            }

            public double dblP45GP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblP45GPColumn] = value; }
            }

            public double dblP45Tax {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblP45TaxColumn] = value; }
            }

            public double dblBFGP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFGPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFGP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFGPColumn] = value; }
            }

            public double dblBFTax {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFTax' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFTaxColumn] = value; }
            }

            public double dblBFKTax {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFKTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFKTax' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFKTaxColumn] = value; }
            }

            public double dblBFRound {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFRound' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFRoundColumn] = value; }
            }

            public double dblBFHolsTaken {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolsTaken' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFHolsTakenColumn] = value; }
            }

            public double dblBasicHrs {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBasicHrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBasicHrs' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBasicHrsColumn] = value; }
            }

            public double dblBasicRate {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBasicRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBasicRate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBasicRateColumn] = value; }
            }

            public double dblBasicPay {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBasicPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBasicPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBasicPayColumn] = value; }
            }

            public double dblProRataDaysWorked {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblProRataDaysWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblProRataDaysWorked' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblProRataDaysWorkedColumn] = value; }
            }

            public double dblProRataDaysInPeriod {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblProRataDaysInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblProRataDaysInPeriod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblProRataDaysInPeriodColumn] = value; }
            }

            public int lngSSPDays {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngSSPDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPDays' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngSSPDaysColumn] = value; }
            }

            public double dblSSPAmount {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSSPAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPAmount' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSSPAmountColumn] = value; }
            }

            public int lngSSPStdDays {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngSSPStdDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPStdDays' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngSSPStdDaysColumn] = value; }
            }

            public int lngSSPBasicAdj {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngSSPBasicAdjColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPBasicAdj' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngSSPBasicAdjColumn] = value; }
            }

            public double dblSSP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSSPColumn] = value; }
            }

            public double dblSMP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSMPColumn] = value; }
            }

            public double dblSPP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSPPColumn] = value; }
            }

            public double dblSAP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSAPColumn] = value; }
            }

            public double dblSMPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSMPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPReclaim' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSMPReclaimColumn] = value; }
            }

            public double dblHolDays {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblHolDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolDays' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblHolDaysColumn] = value; }
            }

            public bool blnCalculateStudentLoan {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnCalculateStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCalculateStudentLoan' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnCalculateStudentLoanColumn] = value; }
            }

            public double dblSLoanDedn {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSLoanDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSLoanDedn' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSLoanDednColumn] = value; }
            }

            public double dblNICars {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNICarsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNICars' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNICarsColumn] = value; }
            }

            public double dblTaxGrs {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxGrs' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblTaxGrsColumn] = value; }
            }

            public double dblNIEE {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEE' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNIEEColumn] = value; }
            }

            public double dblNIER {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIER' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNIERColumn] = value; }
            }

            public double dblNITotal {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNITotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNITotal' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNITotalColumn] = value; }
            }

            public double dblNIEeRebate {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNIEeRebateColumn] = value; }
            }

            public double dblNIErRebate {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNIErRebateColumn] = value; }
            }

            public double dblTax {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTax' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblTaxColumn] = value; }
            }

            public double dblNIEeRefund {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRefund' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNIEeRefundColumn] = value; }
            }

            public double dblNIErRefund {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRefund' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNIErRefundColumn] = value; }
            }

            public string strNIRefundNICode {
                get {
                    try { return ((string)(this[this.tabletblPortalPay.strNIRefundNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNIRefundNICode' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.strNIRefundNICodeColumn] = value; }
            }

            public double dblNetPay {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblNetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNetPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblNetPayColumn] = value; }
            }

            public double dblPayForPeriod {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblPayForPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayForPeriod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblPayForPeriodColumn] = value; }
            }

            public double dblPayCF {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblPayCFColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayCF' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblPayCFColumn] = value; }
            }

            public int lngCFPeriods {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngCFPeriodsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCFPeriods' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngCFPeriodsColumn] = value; }
            }

            public double dblKTaxUnpaid {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblKTaxUnpaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblKTaxUnpaid' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblKTaxUnpaidColumn] = value; }
            }

            public double dblGrossPay {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblGrossPayColumn] = value; }
            }

            public double dblTaxCredits {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblTaxCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblTaxCreditsColumn] = value; }
            }

            public double dblPensionablePay {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblPensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPensionablePay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblPensionablePayColumn] = value; }
            }

            public double dblPensionDeductions {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblPensionDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPensionDeductions' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblPensionDeductionsColumn] = value; }
            }

            public double dblOtherDeductions {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblOtherDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOtherDeductions' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblOtherDeductionsColumn] = value; }
            }

            public double dblCFRound {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblCFRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFRound' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblCFRoundColumn] = value; }
            }

            public int lngNoWksPay {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngNoWksPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNoWksPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngNoWksPayColumn] = value; }
            }

            public bool blnGrossToNet {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnGrossToNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnGrossToNet' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnGrossToNetColumn] = value; }
            }

            public bool blnExactNICMethod {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnExactNICMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExactNICMethod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnExactNICMethodColumn] = value; }
            }

            public int lngPayStatus {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngPayStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayStatus' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngPayStatusColumn] = value; }
            }

            public int lngFKPayBackProcessFirst {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKPayBackProcessFirstColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessFirst' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKPayBackProcessFirstColumn] = value; }
            }

            public int lngFKPayBackProcessPrevious {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKPayBackProcessPreviousColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessPrevious' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKPayBackProcessPreviousColumn] = value; }
            }

            public int lngFKPayBackProcessNext {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKPayBackProcessNextColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessNext' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKPayBackProcessNextColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmCreationDateColumn] = value; }
            }

            public bool blnPrintAssistantRecord {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnPrintAssistantRecordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintAssistantRecord' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnPrintAssistantRecordColumn] = value; }
            }

            public double dblSPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPReclaim' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSPPReclaimColumn] = value; }
            }

            public double dblSAPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSAPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPReclaim' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSAPReclaimColumn] = value; }
            }

            public double dblHolidayPayCredits {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblHolidayPayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayPayCredits' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblHolidayPayCreditsColumn] = value; }
            }

            public bool blnReportsIgnore {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnReportsIgnoreColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReportsIgnore' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnReportsIgnoreColumn] = value; }
            }

            public double dblCFHolsTaken {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblCFHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFHolsTaken' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblCFHolsTakenColumn] = value; }
            }

            public double dblHolAllowance {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblHolAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolAllowance' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblHolAllowanceColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnHolidayHoursColumn] = value; }
            }

            public double dblCFTotalFreePayTD {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblCFTotalFreePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFTotalFreePayTD' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblCFTotalFreePayTDColumn] = value; }
            }

            public double dblCFTotalTaxablePayTD {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblCFTotalTaxablePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFTotalTaxablePayTD' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblCFTotalTaxablePayTDColumn] = value; }
            }

            public double dblBFTaxGrs {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFTaxGrs' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFTaxGrsColumn] = value; }
            }

            public int lngNIRecalcFromPeriod {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngNIRecalcFromPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNIRecalcFromPeriod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngNIRecalcFromPeriodColumn] = value; }
            }

            public bool blnPayslipPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnPayslipPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayslipPrinted' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnPayslipPrintedColumn] = value; }
            }

            public bool blnP11NIPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnP11NIPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11NIPrinted' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnP11NIPrintedColumn] = value; }
            }

            public bool blnP11TaxPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnP11TaxPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11TaxPrinted' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnP11TaxPrintedColumn] = value; }
            }

            public bool blnP11ComboPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnP11ComboPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11ComboPrinted' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnP11ComboPrintedColumn] = value; }
            }

            public bool blnP45Printed {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnP45PrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP45Printed' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnP45PrintedColumn] = value; }
            }

            public bool blnFinalPayment {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnFinalPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFinalPayment' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnFinalPaymentColumn] = value; }
            }

            public string strPayslipMessage {
                get {
                    try { return ((string)(this[this.tabletblPortalPay.strPayslipMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayslipMessage' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.strPayslipMessageColumn] = value; }
            }

            public int lngChequeNumber {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngChequeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngChequeNumber' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngChequeNumberColumn] = value; }
            }

            public double dblBFGrossPay {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFGrossPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFGrossPayColumn] = value; }
            }

            public double dblCFGrossPay {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblCFGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFGrossPay' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblCFGrossPayColumn] = value; }
            }

            public double dblOSPP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblOSPPColumn] = value; }
            }

            public double dblASPP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblASPPColumn] = value; }
            }

            public double dblOSPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblOSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPReclaim' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblOSPPReclaimColumn] = value; }
            }

            public double dblASPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblASPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPReclaim' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblASPPReclaimColumn] = value; }
            }

            public double dblBFOSPP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFOSPP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFOSPPColumn] = value; }
            }

            public double dblBFASPP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFASPP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFASPPColumn] = value; }
            }

            public bool blnDirectorsNIApplied {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnDirectorsNIAppliedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirectorsNIApplied' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnDirectorsNIAppliedColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngFKRTILogColumn] = value; }
            }

            public string strBACSReference {
                get {
                    try { return ((string)(this[this.tabletblPortalPay.strBACSReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBACSReference' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.strBACSReferenceColumn] = value; }
            }

            public double dblQEPRP {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblQEPRPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQEPRP' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblQEPRPColumn] = value; }
            }

            public double dblDedTaxNIC {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblDedTaxNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedTaxNIC' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblDedTaxNICColumn] = value; }
            }

            public double dblDedNoTaxNIC {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblDedNoTaxNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedNoTaxNIC' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblDedNoTaxNICColumn] = value; }
            }

            public double dblDedTaxNoNIC {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblDedTaxNoNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedTaxNoNIC' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblDedTaxNoNICColumn] = value; }
            }

            public double dblDedNoTaxNoNIC {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblDedNoTaxNoNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedNoTaxNoNIC' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblDedNoTaxNoNICColumn] = value; }
            }

            public double dblUKlessForiegnTaxDeduction {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblUKlessForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUKlessForiegnTaxDeduction' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblUKlessForiegnTaxDeductionColumn] = value; }
            }

            public bool blnForiegnTaxDeduction {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForiegnTaxDeduction' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnForiegnTaxDeductionColumn] = value; }
            }

            public double dblBFUKlessForiegnTaxDeduction {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFUKlessForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFUKlessForiegnTaxDeduction' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFUKlessForiegnTaxDeductionColumn] = value; }
            }

            public double dblBFForeignTax {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFForeignTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFForeignTax' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFForeignTaxColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblQualifyingEarningsColumn] = value; }
            }

            public int lngLateSubmissionReason {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngLateSubmissionReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLateSubmissionReason' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngLateSubmissionReasonColumn] = value; }
            }

            public int lngAEContZeroReason {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngAEContZeroReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEContZeroReason' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngAEContZeroReasonColumn] = value; }
            }

            public double dblErNICSaving {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblErNICSavingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErNICSaving' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblErNICSavingColumn] = value; }
            }

            public double dblErNICReinvestment {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblErNICReinvestmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErNICReinvestment' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblErNICReinvestmentColumn] = value; }
            }

            public bool blnStarterInPeriod {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnStarterInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStarterInPeriod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnStarterInPeriodColumn] = value; }
            }

            public bool blnLeaverInPeriod {
                get {
                    try { return ((bool)(this[this.tabletblPortalPay.blnLeaverInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLeaverInPeriod' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.blnLeaverInPeriodColumn] = value; }
            }

            public global::System.DateTime dtmPRPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmPRPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStartDate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmPRPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmPRPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmPRPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEndDate' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmPRPEndDateColumn] = value; }
            }

            public double dblSharedPL {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPL' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSharedPLColumn] = value; }
            }

            public double dblBFSharedPL {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblBFSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSharedPL' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblBFSharedPLColumn] = value; }
            }

            public double dblSharedPLReclaim {
                get {
                    try { return ((double)(this[this.tabletblPortalPay.dblSharedPLReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLReclaim' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dblSharedPLReclaimColumn] = value; }
            }

            public int lngEnmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngEnmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEnmPortalRowStatus' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngEnmPortalRowStatusColumn] = value; }
            }

            public global::System.DateTime dtmDatePayslipEmailed {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmDatePayslipEmailedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDatePayslipEmailed' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmDatePayslipEmailedColumn] = value; }
            }

            public global::System.DateTime dtmUpdateContributionSubmissionsSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPortalPay.dtmUpdateContributionSubmissionsSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmUpdateContributionSubmissionsSent' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.dtmUpdateContributionSubmissionsSentColumn] = value; }
            }

            public int lngenmPRPDefinition {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngenmPRPDefinitionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPRPDefinition' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngenmPRPDefinitionColumn] = value; }
            }

            public int lngenmStudentLoanPlanType_1718 {
                get {
                    try { return ((int)(this[this.tabletblPortalPay.lngenmStudentLoanPlanType_1718Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStudentLoanPlanType_1718' in table 'tblPortalPay' is DBNull.", e); }
                }
                set { this[this.tabletblPortalPay.lngenmStudentLoanPlanType_1718Column] = value; }
            }
        }

        public partial class tblPortalPayAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblPortalPayAdditionDeductionRow> {

            public tblPortalPayAdditionDeductionDataTable() {
                this.TableName = "tblPortalPayAdditionDeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPayAdditionDeductionRow this[int index] { get { return ((tblPortalPayAdditionDeductionRow)(this.Rows[index])); } }

            public void AddtblPortalPayAdditionDeductionRow(tblPortalPayAdditionDeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPayAdditionDeductionDataTable cln = ((tblPortalPayAdditionDeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPayAdditionDeductionDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPayAdditionDeductionRow NewtblPortalPayAdditionDeductionRow() { return ((tblPortalPayAdditionDeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPayAdditionDeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPayAdditionDeductionRow); }
        }

        public partial class tblPortalPayAdditionDeductionRow : global::System.Data.DataRow {
            private tblPortalPayAdditionDeductionDataTable tabletblPortalPayAdditionDeduction;

            internal tblPortalPayAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPayAdditionDeduction = ((tblPortalPayAdditionDeductionDataTable)(this.Table)); }
        }

        public partial class tblPortalPayHolidayDataTable : global::System.Data.TypedTableBase<tblPortalPayHolidayRow> {

            public tblPortalPayHolidayDataTable() {
                this.TableName = "tblPortalPayHoliday";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPayHolidayRow this[int index] { get { return ((tblPortalPayHolidayRow)(this.Rows[index])); } }

            public void AddtblPortalPayHolidayRow(tblPortalPayHolidayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPayHolidayDataTable cln = ((tblPortalPayHolidayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPayHolidayDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPayHolidayRow NewtblPortalPayHolidayRow() { return ((tblPortalPayHolidayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPayHolidayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPayHolidayRow); }
        }

        public partial class tblPortalPayHolidayRow : global::System.Data.DataRow {
            private tblPortalPayHolidayDataTable tabletblPortalPayHoliday;

            internal tblPortalPayHolidayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPayHoliday = ((tblPortalPayHolidayDataTable)(this.Table)); }
        }

        public partial class tblPortalPayNIDataTable : global::System.Data.TypedTableBase<tblPortalPayNIRow> {

            public tblPortalPayNIDataTable() {
                this.TableName = "tblPortalPayNI";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPayNIRow this[int index] { get { return ((tblPortalPayNIRow)(this.Rows[index])); } }

            public void AddtblPortalPayNIRow(tblPortalPayNIRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPayNIDataTable cln = ((tblPortalPayNIDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPayNIDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPayNIRow NewtblPortalPayNIRow() { return ((tblPortalPayNIRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPayNIRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPayNIRow); }
        }

        public partial class tblPortalPayNIRow : global::System.Data.DataRow {
            private tblPortalPayNIDataTable tabletblPortalPayNI;

            internal tblPortalPayNIRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPayNI = ((tblPortalPayNIDataTable)(this.Table)); }
        }

        public partial class tblPortalPayPensionFundDataTable : global::System.Data.TypedTableBase<tblPortalPayPensionFundRow> {

            public tblPortalPayPensionFundDataTable() {
                this.TableName = "tblPortalPayPensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPayPensionFundRow this[int index] { get { return ((tblPortalPayPensionFundRow)(this.Rows[index])); } }

            public void AddtblPortalPayPensionFundRow(tblPortalPayPensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPayPensionFundDataTable cln = ((tblPortalPayPensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPayPensionFundDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPayPensionFundRow NewtblPortalPayPensionFundRow() { return ((tblPortalPayPensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPayPensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPayPensionFundRow); }
        }

        public partial class tblPortalPayPensionFundRow : global::System.Data.DataRow {
            private tblPortalPayPensionFundDataTable tabletblPortalPayPensionFund;

            internal tblPortalPayPensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPayPensionFund = ((tblPortalPayPensionFundDataTable)(this.Table)); }
        }

        public partial class tblPortalPaySAPDataTable : global::System.Data.TypedTableBase<tblPortalPaySAPRow> {

            public tblPortalPaySAPDataTable() {
                this.TableName = "tblPortalPaySAP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPaySAPRow this[int index] { get { return ((tblPortalPaySAPRow)(this.Rows[index])); } }

            public void AddtblPortalPaySAPRow(tblPortalPaySAPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPaySAPDataTable cln = ((tblPortalPaySAPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPaySAPDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPaySAPRow NewtblPortalPaySAPRow() { return ((tblPortalPaySAPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPaySAPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPaySAPRow); }
        }

        public partial class tblPortalPaySAPRow : global::System.Data.DataRow {
            private tblPortalPaySAPDataTable tabletblPortalPaySAP;

            internal tblPortalPaySAPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPaySAP = ((tblPortalPaySAPDataTable)(this.Table)); }
        }

        public partial class tblPortalPaySMPDataTable : global::System.Data.TypedTableBase<tblPortalPaySMPRow> {

            public tblPortalPaySMPDataTable() {
                this.TableName = "tblPortalPaySMP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPaySMPRow this[int index] { get { return ((tblPortalPaySMPRow)(this.Rows[index])); } }

            public void AddtblPortalPaySMPRow(tblPortalPaySMPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPaySMPDataTable cln = ((tblPortalPaySMPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPaySMPDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPaySMPRow NewtblPortalPaySMPRow() { return ((tblPortalPaySMPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPaySMPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPaySMPRow); }
        }

        public partial class tblPortalPaySMPRow : global::System.Data.DataRow {
            private tblPortalPaySMPDataTable tabletblPortalPaySMP;

            internal tblPortalPaySMPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPaySMP = ((tblPortalPaySMPDataTable)(this.Table)); }
        }

        public partial class tblPortalPaySPPDataTable : global::System.Data.TypedTableBase<tblPortalPaySPPRow> {

            public tblPortalPaySPPDataTable() {
                this.TableName = "tblPortalPaySPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPaySPPRow this[int index] { get { return ((tblPortalPaySPPRow)(this.Rows[index])); } }

            public void AddtblPortalPaySPPRow(tblPortalPaySPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPaySPPDataTable cln = ((tblPortalPaySPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPaySPPDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPaySPPRow NewtblPortalPaySPPRow() { return ((tblPortalPaySPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPaySPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPaySPPRow); }
        }

        public partial class tblPortalPaySPPRow : global::System.Data.DataRow {
            private tblPortalPaySPPDataTable tabletblPortalPaySPP;

            internal tblPortalPaySPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPaySPP = ((tblPortalPaySPPDataTable)(this.Table)); }
        }

        public partial class tblPortalPaySharedPLDataTable : global::System.Data.TypedTableBase<tblPortalPaySharedPLRow> {

            public tblPortalPaySharedPLDataTable() {
                this.TableName = "tblPortalPaySharedPL";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPaySharedPLRow this[int index] { get { return ((tblPortalPaySharedPLRow)(this.Rows[index])); } }

            public void AddtblPortalPaySharedPLRow(tblPortalPaySharedPLRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPaySharedPLDataTable cln = ((tblPortalPaySharedPLDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPaySharedPLDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPaySharedPLRow NewtblPortalPaySharedPLRow() { return ((tblPortalPaySharedPLRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPaySharedPLRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPaySharedPLRow); }
        }

        public partial class tblPortalPaySharedPLRow : global::System.Data.DataRow {
            private tblPortalPaySharedPLDataTable tabletblPortalPaySharedPL;

            internal tblPortalPaySharedPLRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPaySharedPL = ((tblPortalPaySharedPLDataTable)(this.Table)); }
        }

        public partial class tblPortalPaySickDataTable : global::System.Data.TypedTableBase<tblPortalPaySickRow> {

            public tblPortalPaySickDataTable() {
                this.TableName = "tblPortalPaySick";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public tblPortalPaySickRow this[int index] { get { return ((tblPortalPaySickRow)(this.Rows[index])); } }

            public void AddtblPortalPaySickRow(tblPortalPaySickRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalPaySickDataTable cln = ((tblPortalPaySickDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalPaySickDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public tblPortalPaySickRow NewtblPortalPaySickRow() { return ((tblPortalPaySickRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalPaySickRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalPaySickRow); }
        }

        public partial class tblPortalPaySickRow : global::System.Data.DataRow {
            private tblPortalPaySickDataTable tabletblPortalPaySick;

            internal tblPortalPaySickRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalPaySick = ((tblPortalPaySickDataTable)(this.Table)); }
        }
    }
}
