// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPay : global::System.Data.DataSet {
        private tblPayDataTable tabletblPay;

        public dstPay() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayDataTable tblPay { get { return this.tabletblPay; } }

        public override global::System.Data.DataSet Clone() {
            dstPay cln = ((dstPay)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPay = ((tblPayDataTable)(base.Tables["tblPay"]));
            if ((this.tabletblPay != null)) {
                this.tabletblPay.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPay";
            this.tabletblPay = new tblPayDataTable();
            base.Tables.Add(this.tabletblPay);
        }

        public partial class tblPayDataTable {
            private global::System.Data.DataColumn columnlngPKPay;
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
            private global::System.Data.DataColumn columndblOSPPReclaim;
            private global::System.Data.DataColumn columndblBFOSPP;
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
            private global::System.Data.DataColumn columndtmDatePayslipEmailed;
            private global::System.Data.DataColumn columnlngWPKPay;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columndtmUpdateContributionSubmissionsSent;
            private global::System.Data.DataColumn columnlngenmPRPDefinition;
            private global::System.Data.DataColumn columndblPensionablePay;
            private global::System.Data.DataColumn columnlngenmContributionSubmissionMethod;
            private global::System.Data.DataColumn columnlngenmContributionSubmissionStatus;
            private global::System.Data.DataColumn columnlngWFKEmployee;
            private global::System.Data.DataColumn columnlngenmInvoiceStatus;
            private global::System.Data.DataColumn columnlngWFKPortalRegistration;
            private global::System.Data.DataColumn columndblTaxableBenefitTP;
            private global::System.Data.DataColumn columndblBFTaxableBenefit;
            private global::System.Data.DataColumn columnblnBroughtForward;
            private global::System.Data.DataColumn columnlngenmReprocessingReason;
            private global::System.Data.DataColumn columnlngenmReprocessingCharge;

            public tblPayDataTable() {
                this.TableName = "tblPay";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayColumn { get { return this.columnlngPKPay; } }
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
            public global::System.Data.DataColumn dblOSPPReclaimColumn { get { return this.columndblOSPPReclaim; } }
            public global::System.Data.DataColumn dblBFOSPPColumn { get { return this.columndblBFOSPP; } }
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
            public global::System.Data.DataColumn dtmDatePayslipEmailedColumn { get { return this.columndtmDatePayslipEmailed; } }
            public global::System.Data.DataColumn lngWPKPayColumn { get { return this.columnlngWPKPay; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn dtmUpdateContributionSubmissionsSentColumn { get { return this.columndtmUpdateContributionSubmissionsSent; } }
            public global::System.Data.DataColumn lngenmPRPDefinitionColumn { get { return this.columnlngenmPRPDefinition; } }
            public global::System.Data.DataColumn dblPensionablePayColumn { get { return this.columndblPensionablePay; } }
            public global::System.Data.DataColumn lngenmContributionSubmissionMethodColumn { get { return this.columnlngenmContributionSubmissionMethod; } }
            public global::System.Data.DataColumn lngenmContributionSubmissionStatusColumn { get { return this.columnlngenmContributionSubmissionStatus; } }
            public global::System.Data.DataColumn lngWFKEmployeeColumn { get { return this.columnlngWFKEmployee; } }
            public global::System.Data.DataColumn lngenmInvoiceStatusColumn { get { return this.columnlngenmInvoiceStatus; } }
            public global::System.Data.DataColumn lngWFKPortalRegistrationColumn { get { return this.columnlngWFKPortalRegistration; } }
            public global::System.Data.DataColumn dblTaxableBenefitTPColumn { get { return this.columndblTaxableBenefitTP; } }
            public global::System.Data.DataColumn dblBFTaxableBenefitColumn { get { return this.columndblBFTaxableBenefit; } }
            public global::System.Data.DataColumn blnBroughtForwardColumn { get { return this.columnblnBroughtForward; } }
            public global::System.Data.DataColumn lngenmReprocessingReasonColumn { get { return this.columnlngenmReprocessingReason; } }
            public global::System.Data.DataColumn lngenmReprocessingChargeColumn { get { return this.columnlngenmReprocessingCharge; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayRow this[int index] { get { return ((tblPayRow)(this.Rows[index])); } }

            public void AddtblPayRow(tblPayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayDataTable cln = ((tblPayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayDataTable(); }

            public tblPayRow NewtblPayRow() { return ((tblPayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayRow); }
        }

        public partial class tblPayRow : global::System.Data.DataRow {
            private tblPayDataTable tabletblPay;

            internal tblPayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPay = ((tblPayDataTable)(this.Table)); }

            public int lngPKPay {
                get {
                    try { return ((int)(this[this.tabletblPay.lngPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngPKPayColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKEmployeeColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKLocationColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKLUTaxYearColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKLUNICodeColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKLUPaymentMethodColumn] = value; }
            }

            public bool blnQPayMode {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnQPayModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnQPayModeColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tabletblPay.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngTaxWMColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tabletblPay.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngPayWMColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmPayDateColumn] = value; }
            }

            public string strTaxCode {
                get {
                    try { return ((string)(this[this.tabletblPay.strTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.strTaxCodeColumn] = value; }
            }

            public bool blnCumulativeTaxBasis {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCumulativeTaxBasis' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnCumulativeTaxBasisColumn] = value; }
            }

            public bool blnDirector {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnDirectorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirector' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnDirectorColumn] = value; }
            }

            public global::System.DateTime dtmDirectorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmDirectorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmDirectorDateColumn] = value; }
            }

            public double dblBFNIEarnings {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFNIEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIEarnings' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFNIEarningsColumn] = value; }
            }

            public double dblBFNIGrs {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFNIGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIGrs' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFNIGrsColumn] = value; }
            }

            public double dblBFSSP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSSP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFSSPColumn] = value; }
            }

            public double dblBFSMP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSMP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFSMPColumn] = value; }
            }

            public double dblBFSPP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSPP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFSPPColumn] = value; }
            }

            public double dblBFSAP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSAP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFSAPColumn] = value; }
            }

            public double dblBFSLoan {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSLoan' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFSLoanColumn] = value; }
            }

            public double dblBFWFTC {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFWFTCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFWFTC' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFWFTCColumn] = value; }
            }

            public double dblP45GP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblP45GPColumn] = value; }
            }

            public double dblP45Tax {
                get {
                    try { return ((double)(this[this.tabletblPay.dblP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblP45TaxColumn] = value; }
            }

            public double dblBFGP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFGPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFGP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFGPColumn] = value; }
            }

            public double dblBFTax {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFTax' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFTaxColumn] = value; }
            }

            public double dblBFKTax {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFKTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFKTax' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFKTaxColumn] = value; }
            }

            public double dblBFRound {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFRound' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFRoundColumn] = value; }
            }

            public double dblBFHolsTaken {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolsTaken' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFHolsTakenColumn] = value; }
            }

            public double dblBasicHrs {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBasicHrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBasicHrs' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBasicHrsColumn] = value; }
            }

            public double dblBasicRate {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBasicRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBasicRate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBasicRateColumn] = value; }
            }

            public double dblBasicPay {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBasicPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBasicPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBasicPayColumn] = value; }
            }

            public double dblProRataDaysWorked {
                get {
                    try { return ((double)(this[this.tabletblPay.dblProRataDaysWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblProRataDaysWorked' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblProRataDaysWorkedColumn] = value; }
            }

            public double dblProRataDaysInPeriod {
                get {
                    try { return ((double)(this[this.tabletblPay.dblProRataDaysInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblProRataDaysInPeriod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblProRataDaysInPeriodColumn] = value; }
            }

            public int lngSSPDays {
                get {
                    try { return ((int)(this[this.tabletblPay.lngSSPDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPDays' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngSSPDaysColumn] = value; }
            }

            public double dblSSPAmount {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSSPAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPAmount' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSSPAmountColumn] = value; }
            }

            public int lngSSPStdDays {
                get {
                    try { return ((int)(this[this.tabletblPay.lngSSPStdDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPStdDays' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngSSPStdDaysColumn] = value; }
            }

            public int lngSSPBasicAdj {
                get {
                    try { return ((int)(this[this.tabletblPay.lngSSPBasicAdjColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPBasicAdj' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngSSPBasicAdjColumn] = value; }
            }

            public double dblSSP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSSPColumn] = value; }
            }

            public double dblSMP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSMPColumn] = value; }
            }

            public double dblSPP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSPPColumn] = value; }
            }

            public double dblSAP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSAPColumn] = value; }
            }

            public double dblSMPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSMPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPReclaim' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSMPReclaimColumn] = value; }
            }

            public double dblHolDays {
                get {
                    try { return ((double)(this[this.tabletblPay.dblHolDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolDays' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblHolDaysColumn] = value; }
            }

            public bool blnCalculateStudentLoan {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnCalculateStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCalculateStudentLoan' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnCalculateStudentLoanColumn] = value; }
            }

            public double dblSLoanDedn {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSLoanDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSLoanDedn' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSLoanDednColumn] = value; }
            }

            public double dblNICars {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNICarsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNICars' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNICarsColumn] = value; }
            }

            public double dblTaxGrs {
                get {
                    try { return ((double)(this[this.tabletblPay.dblTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxGrs' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblTaxGrsColumn] = value; }
            }

            public double dblNIEE {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEE' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNIEEColumn] = value; }
            }

            public double dblNIER {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIER' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNIERColumn] = value; }
            }

            public double dblNITotal {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNITotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNITotal' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNITotalColumn] = value; }
            }

            public double dblNIEeRebate {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNIEeRebateColumn] = value; }
            }

            public double dblNIErRebate {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNIErRebateColumn] = value; }
            }

            public double dblTax {
                get {
                    try { return ((double)(this[this.tabletblPay.dblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTax' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblTaxColumn] = value; }
            }

            public double dblNIEeRefund {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRefund' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNIEeRefundColumn] = value; }
            }

            public double dblNIErRefund {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRefund' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNIErRefundColumn] = value; }
            }

            public string strNIRefundNICode {
                get {
                    try { return ((string)(this[this.tabletblPay.strNIRefundNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNIRefundNICode' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.strNIRefundNICodeColumn] = value; }
            }

            public double dblNetPay {
                get {
                    try { return ((double)(this[this.tabletblPay.dblNetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNetPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblNetPayColumn] = value; }
            }

            public double dblPayForPeriod {
                get {
                    try { return ((double)(this[this.tabletblPay.dblPayForPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayForPeriod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblPayForPeriodColumn] = value; }
            }

            public double dblPayCF {
                get {
                    try { return ((double)(this[this.tabletblPay.dblPayCFColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayCF' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblPayCFColumn] = value; }
            }

            public int lngCFPeriods {
                get {
                    try { return ((int)(this[this.tabletblPay.lngCFPeriodsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCFPeriods' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngCFPeriodsColumn] = value; }
            }

            public double dblKTaxUnpaid {
                get {
                    try { return ((double)(this[this.tabletblPay.dblKTaxUnpaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblKTaxUnpaid' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblKTaxUnpaidColumn] = value; }
            }

            public double dblGrossPay {
                get {
                    try { return ((double)(this[this.tabletblPay.dblGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblGrossPayColumn] = value; }
            }

            public double dblTaxCredits {
                get {
                    try { return ((double)(this[this.tabletblPay.dblTaxCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblTaxCreditsColumn] = value; }
            }

            public double dblPensionDeductions {
                get {
                    try { return ((double)(this[this.tabletblPay.dblPensionDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPensionDeductions' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblPensionDeductionsColumn] = value; }
            }

            public double dblOtherDeductions {
                get {
                    try { return ((double)(this[this.tabletblPay.dblOtherDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOtherDeductions' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblOtherDeductionsColumn] = value; }
            }

            public double dblCFRound {
                get {
                    try { return ((double)(this[this.tabletblPay.dblCFRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFRound' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblCFRoundColumn] = value; }
            }

            public int lngNoWksPay {
                get {
                    try { return ((int)(this[this.tabletblPay.lngNoWksPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNoWksPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngNoWksPayColumn] = value; }
            }

            public bool blnGrossToNet {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnGrossToNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnGrossToNet' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnGrossToNetColumn] = value; }
            }

            public bool blnExactNICMethod {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnExactNICMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExactNICMethod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnExactNICMethodColumn] = value; }
            }

            public int lngPayStatus {
                get {
                    try { return ((int)(this[this.tabletblPay.lngPayStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayStatus' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngPayStatusColumn] = value; }
            }

            public int lngFKPayBackProcessFirst {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKPayBackProcessFirstColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessFirst' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKPayBackProcessFirstColumn] = value; }
            }

            public int lngFKPayBackProcessPrevious {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKPayBackProcessPreviousColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessPrevious' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKPayBackProcessPreviousColumn] = value; }
            }

            public int lngFKPayBackProcessNext {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKPayBackProcessNextColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessNext' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKPayBackProcessNextColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmCreationDateColumn] = value; }
            }

            public bool blnPrintAssistantRecord {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnPrintAssistantRecordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintAssistantRecord' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnPrintAssistantRecordColumn] = value; }
            }

            public double dblSPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPReclaim' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSPPReclaimColumn] = value; }
            }

            public double dblSAPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSAPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPReclaim' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSAPReclaimColumn] = value; }
            }

            public double dblHolidayPayCredits {
                get {
                    try { return ((double)(this[this.tabletblPay.dblHolidayPayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayPayCredits' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblHolidayPayCreditsColumn] = value; }
            }

            public bool blnReportsIgnore {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnReportsIgnoreColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReportsIgnore' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnReportsIgnoreColumn] = value; }
            }

            public double dblCFHolsTaken {
                get {
                    try { return ((double)(this[this.tabletblPay.dblCFHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFHolsTaken' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblCFHolsTakenColumn] = value; }
            }

            public double dblHolAllowance {
                get {
                    try { return ((double)(this[this.tabletblPay.dblHolAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolAllowance' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblHolAllowanceColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnHolidayHoursColumn] = value; }
            }

            public double dblCFTotalFreePayTD {
                get {
                    try { return ((double)(this[this.tabletblPay.dblCFTotalFreePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFTotalFreePayTD' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblCFTotalFreePayTDColumn] = value; }
            }

            public double dblCFTotalTaxablePayTD {
                get {
                    try { return ((double)(this[this.tabletblPay.dblCFTotalTaxablePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFTotalTaxablePayTD' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblCFTotalTaxablePayTDColumn] = value; }
            }

            public double dblBFTaxGrs {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFTaxGrs' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFTaxGrsColumn] = value; }
            }

            public int lngNIRecalcFromPeriod {
                get {
                    try { return ((int)(this[this.tabletblPay.lngNIRecalcFromPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNIRecalcFromPeriod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngNIRecalcFromPeriodColumn] = value; }
            }

            public bool blnPayslipPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnPayslipPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayslipPrinted' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnPayslipPrintedColumn] = value; }
            }

            public bool blnP11NIPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnP11NIPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11NIPrinted' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnP11NIPrintedColumn] = value; }
            }

            public bool blnP11TaxPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnP11TaxPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11TaxPrinted' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnP11TaxPrintedColumn] = value; }
            }

            public bool blnP11ComboPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnP11ComboPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11ComboPrinted' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnP11ComboPrintedColumn] = value; }
            }

            public bool blnP45Printed {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnP45PrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP45Printed' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnP45PrintedColumn] = value; }
            }

            public bool blnFinalPayment {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnFinalPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFinalPayment' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnFinalPaymentColumn] = value; }
            }

            public string strPayslipMessage {
                get {
                    try { return ((string)(this[this.tabletblPay.strPayslipMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayslipMessage' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.strPayslipMessageColumn] = value; }
            }

            public int lngChequeNumber {
                get {
                    try { return ((int)(this[this.tabletblPay.lngChequeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngChequeNumber' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngChequeNumberColumn] = value; }
            }

            public double dblBFGrossPay {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFGrossPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFGrossPayColumn] = value; }
            }

            public double dblCFGrossPay {
                get {
                    try { return ((double)(this[this.tabletblPay.dblCFGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFGrossPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblCFGrossPayColumn] = value; }
            }

            public double dblOSPP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblOSPPColumn] = value; }
            }

            public double dblOSPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblPay.dblOSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPReclaim' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblOSPPReclaimColumn] = value; }
            }

            public double dblBFOSPP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFOSPP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFOSPPColumn] = value; }
            }

            public bool blnDirectorsNIApplied {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnDirectorsNIAppliedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirectorsNIApplied' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnDirectorsNIAppliedColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblPay.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngFKRTILogColumn] = value; }
            }

            public string strBACSReference {
                get {
                    try { return ((string)(this[this.tabletblPay.strBACSReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBACSReference' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.strBACSReferenceColumn] = value; }
            }

            public double dblQEPRP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblQEPRPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQEPRP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblQEPRPColumn] = value; }
            }

            public double dblDedTaxNIC {
                get {
                    try { return ((double)(this[this.tabletblPay.dblDedTaxNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedTaxNIC' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblDedTaxNICColumn] = value; }
            }

            public double dblDedNoTaxNIC {
                get {
                    try { return ((double)(this[this.tabletblPay.dblDedNoTaxNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedNoTaxNIC' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblDedNoTaxNICColumn] = value; }
            }

            public double dblDedTaxNoNIC {
                get {
                    try { return ((double)(this[this.tabletblPay.dblDedTaxNoNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedTaxNoNIC' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblDedTaxNoNICColumn] = value; }
            }

            public double dblDedNoTaxNoNIC {
                get {
                    try { return ((double)(this[this.tabletblPay.dblDedNoTaxNoNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDedNoTaxNoNIC' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblDedNoTaxNoNICColumn] = value; }
            }

            public double dblUKlessForiegnTaxDeduction {
                get {
                    try { return ((double)(this[this.tabletblPay.dblUKlessForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUKlessForiegnTaxDeduction' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblUKlessForiegnTaxDeductionColumn] = value; }
            }

            public bool blnForiegnTaxDeduction {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForiegnTaxDeduction' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnForiegnTaxDeductionColumn] = value; }
            }

            public double dblBFUKlessForiegnTaxDeduction {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFUKlessForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFUKlessForiegnTaxDeduction' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFUKlessForiegnTaxDeductionColumn] = value; }
            }

            public double dblBFForeignTax {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFForeignTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFForeignTax' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFForeignTaxColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tabletblPay.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblQualifyingEarningsColumn] = value; }
            }

            public int lngLateSubmissionReason {
                get {
                    try { return ((int)(this[this.tabletblPay.lngLateSubmissionReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLateSubmissionReason' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngLateSubmissionReasonColumn] = value; }
            }

            public int lngAEContZeroReason {
                get {
                    try { return ((int)(this[this.tabletblPay.lngAEContZeroReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEContZeroReason' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngAEContZeroReasonColumn] = value; }
            }

            public double dblErNICSaving {
                get {
                    try { return ((double)(this[this.tabletblPay.dblErNICSavingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErNICSaving' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblErNICSavingColumn] = value; }
            }

            public double dblErNICReinvestment {
                get {
                    try { return ((double)(this[this.tabletblPay.dblErNICReinvestmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErNICReinvestment' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblErNICReinvestmentColumn] = value; }
            }

            public bool blnStarterInPeriod {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnStarterInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStarterInPeriod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnStarterInPeriodColumn] = value; }
            }

            public bool blnLeaverInPeriod {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnLeaverInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLeaverInPeriod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnLeaverInPeriodColumn] = value; }
            }

            public global::System.DateTime dtmPRPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmPRPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStartDate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmPRPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmPRPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmPRPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEndDate' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmPRPEndDateColumn] = value; }
            }

            public double dblSharedPL {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPL' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSharedPLColumn] = value; }
            }

            public double dblBFSharedPL {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSharedPL' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFSharedPLColumn] = value; }
            }

            public double dblSharedPLReclaim {
                get {
                    try { return ((double)(this[this.tabletblPay.dblSharedPLReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLReclaim' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblSharedPLReclaimColumn] = value; }
            }

            public global::System.DateTime dtmDatePayslipEmailed {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmDatePayslipEmailedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDatePayslipEmailed' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmDatePayslipEmailedColumn] = value; }
            }

            public long lngWPKPay {
                get {
                    try { return ((long)(this[this.tabletblPay.lngWPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKPay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngWPKPayColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmPortalRowStatusColumn] = value; }
            }

            public global::System.DateTime dtmUpdateContributionSubmissionsSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPay.dtmUpdateContributionSubmissionsSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmUpdateContributionSubmissionsSent' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dtmUpdateContributionSubmissionsSentColumn] = value; }
            }

            public int lngenmPRPDefinition {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmPRPDefinitionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPRPDefinition' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmPRPDefinitionColumn] = value; }
            }

            public double dblPensionablePay {
                get {
                    try { return ((double)(this[this.tabletblPay.dblPensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPensionablePay' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblPensionablePayColumn] = value; }
            }

            public int lngenmContributionSubmissionMethod {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmContributionSubmissionMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmContributionSubmissionMethod' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmContributionSubmissionMethodColumn] = value; }
            }

            public int lngenmContributionSubmissionStatus {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmContributionSubmissionStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmContributionSubmissionStatus' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmContributionSubmissionStatusColumn] = value; }
            }

            public long lngWFKEmployee {
                get {
                    try { return ((long)(this[this.tabletblPay.lngWFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKEmployee' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngWFKEmployeeColumn] = value; }
            }

            public int lngenmInvoiceStatus {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmInvoiceStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmInvoiceStatus' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmInvoiceStatusColumn] = value; }
            }

            public long lngWFKPortalRegistration {
                get {
                    try { return ((long)(this[this.tabletblPay.lngWFKPortalRegistrationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKPortalRegistration' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngWFKPortalRegistrationColumn] = value; }
            }

            public double dblTaxableBenefitTP {
                get {
                    try { return ((double)(this[this.tabletblPay.dblTaxableBenefitTPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxableBenefitTP' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblTaxableBenefitTPColumn] = value; }
            }

            public double dblBFTaxableBenefit {
                get {
                    try { return ((double)(this[this.tabletblPay.dblBFTaxableBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFTaxableBenefit' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.dblBFTaxableBenefitColumn] = value; }
            }

            public bool blnBroughtForward {
                get {
                    try { return ((bool)(this[this.tabletblPay.blnBroughtForwardColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBroughtForward' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.blnBroughtForwardColumn] = value; }
            }

            public int lngenmReprocessingReason {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmReprocessingReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmReprocessingReason' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmReprocessingReasonColumn] = value; }
            }

            public int lngenmReprocessingCharge {
                get {
                    try { return ((int)(this[this.tabletblPay.lngenmReprocessingChargeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmReprocessingCharge' in table 'tblPay' is DBNull.", e); }
                }
                set { this[this.tabletblPay.lngenmReprocessingChargeColumn] = value; }
            }
        }
    }
}
