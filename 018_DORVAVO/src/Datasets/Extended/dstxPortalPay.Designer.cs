// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPay : global::System.Data.DataSet {
        private vwPortalPayDataTable tablevwPortalPay;

        public dstxPortalPay() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayDataTable vwPortalPay { get { return this.tablevwPortalPay; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPay cln = ((dstxPortalPay)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPay = ((vwPortalPayDataTable)(base.Tables["vwPortalPay"]));
            if ((this.tablevwPortalPay != null)) {
                this.tablevwPortalPay.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPay";
            this.tablevwPortalPay = new vwPortalPayDataTable();
            base.Tables.Add(this.tablevwPortalPay);
        }

        public partial class vwPortalPayDataTable {
            private global::System.Data.DataColumn columnlngWPKPay;
            private global::System.Data.DataColumn columnlngPKPay;
            private global::System.Data.DataColumn columnlngWFKEmployee;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKDivision;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnlngFKLocation;
            private global::System.Data.DataColumn columnlngenmPayFrequency;
            private global::System.Data.DataColumn columnstrNICode;
            private global::System.Data.DataColumn columnlngenmPaymentMethod;
            private global::System.Data.DataColumn columnblnQPayMode;
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columnstrTaxCode;
            private global::System.Data.DataColumn columnblnCumulativeTaxBasis;
            private global::System.Data.DataColumn columnblnDirector;
            private global::System.Data.DataColumn columndtmDirectorDate;
            private global::System.Data.DataColumn columndecBFNIEarnings;
            private global::System.Data.DataColumn columndecBFNIGrs;
            private global::System.Data.DataColumn columndecBFSSP;
            private global::System.Data.DataColumn columndecBFSMP;
            private global::System.Data.DataColumn columndecBFSPP;
            private global::System.Data.DataColumn columndecBFSAP;
            private global::System.Data.DataColumn columndecBFSLoan;
            private global::System.Data.DataColumn columndecBFWFTC;
            private global::System.Data.DataColumn columndecP45GP;
            private global::System.Data.DataColumn columndecP45Tax;
            private global::System.Data.DataColumn columndecBFGP;
            private global::System.Data.DataColumn columndecBFTax;
            private global::System.Data.DataColumn columndecBFKTax;
            private global::System.Data.DataColumn columndecBFRound;
            private global::System.Data.DataColumn columndecBFHolsTaken;
            private global::System.Data.DataColumn columndecBasicHrs;
            private global::System.Data.DataColumn columndecBasicRate;
            private global::System.Data.DataColumn columndecBasicPay;
            private global::System.Data.DataColumn columndecProRataDaysWorked;
            private global::System.Data.DataColumn columndecProRataDaysInPeriod;
            private global::System.Data.DataColumn columnlngSSPDays;
            private global::System.Data.DataColumn columndecSSPAmount;
            private global::System.Data.DataColumn columnlngSSPStdDays;
            private global::System.Data.DataColumn columnlngSSPBasicAdj;
            private global::System.Data.DataColumn columndecSSP;
            private global::System.Data.DataColumn columndecSMP;
            private global::System.Data.DataColumn columndecSPP;
            private global::System.Data.DataColumn columndecSAP;
            private global::System.Data.DataColumn columndecSMPReclaim;
            private global::System.Data.DataColumn columndecHolDays;
            private global::System.Data.DataColumn columnblnCalculateStudentLoan;
            private global::System.Data.DataColumn columndecSLoanDedn;
            private global::System.Data.DataColumn columndecNICars;
            private global::System.Data.DataColumn columndecTaxGrs;
            private global::System.Data.DataColumn columndecNIEE;
            private global::System.Data.DataColumn columndecNIER;
            private global::System.Data.DataColumn columndecNITotal;
            private global::System.Data.DataColumn columndecNIEeRebate;
            private global::System.Data.DataColumn columndecNIErRebate;
            private global::System.Data.DataColumn columndecTax;
            private global::System.Data.DataColumn columndecNIEeRefund;
            private global::System.Data.DataColumn columndecNIErRefund;
            private global::System.Data.DataColumn columnstrNIRefundNICode;
            private global::System.Data.DataColumn columndecNetPay;
            private global::System.Data.DataColumn columndecPayForPeriod;
            private global::System.Data.DataColumn columndecPayCF;
            private global::System.Data.DataColumn columnlngCFPeriods;
            private global::System.Data.DataColumn columndecKTaxUnpaid;
            private global::System.Data.DataColumn columndecGrossPay;
            private global::System.Data.DataColumn columndecTaxCredits;
            private global::System.Data.DataColumn columndecPensionablePay;
            private global::System.Data.DataColumn columndecPensionDeductions;
            private global::System.Data.DataColumn columndecOtherDeductions;
            private global::System.Data.DataColumn columndecCFRound;
            private global::System.Data.DataColumn columnlngNoWksPay;
            private global::System.Data.DataColumn columnblnGrossToNet;
            private global::System.Data.DataColumn columnblnExactNICMethod;
            private global::System.Data.DataColumn columnlngPayStatus;
            private global::System.Data.DataColumn columnlngFKPayBackProcessFirst;
            private global::System.Data.DataColumn columnlngFKPayBackProcessPrevious;
            private global::System.Data.DataColumn columnlngFKPayBackProcessNext;
            private global::System.Data.DataColumn columndtmCreationDate;
            private global::System.Data.DataColumn columnblnPrintAssistantRecord;
            private global::System.Data.DataColumn columndecSPPReclaim;
            private global::System.Data.DataColumn columndecSAPReclaim;
            private global::System.Data.DataColumn columndecHolidayPayCredits;
            private global::System.Data.DataColumn columnblnReportsIgnore;
            private global::System.Data.DataColumn columndecCFHolsTaken;
            private global::System.Data.DataColumn columndecHolAllowance;
            private global::System.Data.DataColumn columnblnHolidayHours;
            private global::System.Data.DataColumn columndecCFTotalFreePayTD;
            private global::System.Data.DataColumn columndecCFTotalTaxablePayTD;
            private global::System.Data.DataColumn columndecBFTaxGrs;
            private global::System.Data.DataColumn columnlngNIRecalcFromPeriod;
            private global::System.Data.DataColumn columnblnPayslipPrinted;
            private global::System.Data.DataColumn columnblnP11NIPrinted;
            private global::System.Data.DataColumn columnblnP11TaxPrinted;
            private global::System.Data.DataColumn columnblnP11ComboPrinted;
            private global::System.Data.DataColumn columnblnP45Printed;
            private global::System.Data.DataColumn columnblnFinalPayment;
            private global::System.Data.DataColumn columnstrPayslipMessage;
            private global::System.Data.DataColumn columnlngChequeNumber;
            private global::System.Data.DataColumn columndecBFGrossPay;
            private global::System.Data.DataColumn columndecCFGrossPay;
            private global::System.Data.DataColumn columndecOSPP;
            private global::System.Data.DataColumn columndecASPP;
            private global::System.Data.DataColumn columndecOSPPReclaim;
            private global::System.Data.DataColumn columndecASPPReclaim;
            private global::System.Data.DataColumn columndecBFOSPP;
            private global::System.Data.DataColumn columndecBFASPP;
            private global::System.Data.DataColumn columnblnDirectorsNIApplied;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnstrBACSReference;
            private global::System.Data.DataColumn columndecQEPRP;
            private global::System.Data.DataColumn columndecDedTaxNIC;
            private global::System.Data.DataColumn columndecDedNoTaxNIC;
            private global::System.Data.DataColumn columndecDedTaxNoNIC;
            private global::System.Data.DataColumn columndecDedNoTaxNoNIC;
            private global::System.Data.DataColumn columndecUKlessForiegnTaxDeduction;
            private global::System.Data.DataColumn columnblnForiegnTaxDeduction;
            private global::System.Data.DataColumn columndecBFUKlessForiegnTaxDeduction;
            private global::System.Data.DataColumn columndecBFForeignTax;
            private global::System.Data.DataColumn columndecQualifyingEarnings;
            private global::System.Data.DataColumn columnlngLateSubmissionReason;
            private global::System.Data.DataColumn columnlngAEContZeroReason;
            private global::System.Data.DataColumn columndecErNICSaving;
            private global::System.Data.DataColumn columndecErNICReinvestment;
            private global::System.Data.DataColumn columnblnStarterInPeriod;
            private global::System.Data.DataColumn columnblnLeaverInPeriod;
            private global::System.Data.DataColumn columndtmPRPStartDate;
            private global::System.Data.DataColumn columndtmPRPEndDate;
            private global::System.Data.DataColumn columndecSharedPL;
            private global::System.Data.DataColumn columndecBFSharedPL;
            private global::System.Data.DataColumn columndecSharedPLReclaim;
            private global::System.Data.DataColumn columndtmDatePayslipEmailed;
            private global::System.Data.DataColumn columndtmUpdateContributionSubmissionsSent;
            private global::System.Data.DataColumn columnlngenmPRPDefinition;
            private global::System.Data.DataColumn columnlngTaxYear;
            private global::System.Data.DataColumn columnlngWFKLocation;
            private global::System.Data.DataColumn columnlngWFKDivision;
            private global::System.Data.DataColumn columnlngWFKDepartment;
            private global::System.Data.DataColumn columnlngenmRowState;
            private global::System.Data.DataColumn columnlngenmRowSyncState;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;

            public vwPortalPayDataTable() {
                this.TableName = "vwPortalPay";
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
            public global::System.Data.DataColumn lngenmPayFrequencyColumn { get { return this.columnlngenmPayFrequency; } }
            public global::System.Data.DataColumn strNICodeColumn { get { return this.columnstrNICode; } }
            public global::System.Data.DataColumn lngenmPaymentMethodColumn { get { return this.columnlngenmPaymentMethod; } }
            public global::System.Data.DataColumn blnQPayModeColumn { get { return this.columnblnQPayMode; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn strTaxCodeColumn { get { return this.columnstrTaxCode; } }
            public global::System.Data.DataColumn blnCumulativeTaxBasisColumn { get { return this.columnblnCumulativeTaxBasis; } }
            public global::System.Data.DataColumn blnDirectorColumn { get { return this.columnblnDirector; } }
            public global::System.Data.DataColumn dtmDirectorDateColumn { get { return this.columndtmDirectorDate; } }
            public global::System.Data.DataColumn decBFNIEarningsColumn { get { return this.columndecBFNIEarnings; } }
            public global::System.Data.DataColumn decBFNIGrsColumn { get { return this.columndecBFNIGrs; } }
            public global::System.Data.DataColumn decBFSSPColumn { get { return this.columndecBFSSP; } }
            public global::System.Data.DataColumn decBFSMPColumn { get { return this.columndecBFSMP; } }
            public global::System.Data.DataColumn decBFSPPColumn { get { return this.columndecBFSPP; } }
            public global::System.Data.DataColumn decBFSAPColumn { get { return this.columndecBFSAP; } }
            public global::System.Data.DataColumn decBFSLoanColumn { get { return this.columndecBFSLoan; } }
            public global::System.Data.DataColumn decBFWFTCColumn { get { return this.columndecBFWFTC; } }
            public global::System.Data.DataColumn decP45GPColumn { get { return this.columndecP45GP; } }
            public global::System.Data.DataColumn decP45TaxColumn { get { return this.columndecP45Tax; } }
            public global::System.Data.DataColumn decBFGPColumn { get { return this.columndecBFGP; } }
            public global::System.Data.DataColumn decBFTaxColumn { get { return this.columndecBFTax; } }
            public global::System.Data.DataColumn decBFKTaxColumn { get { return this.columndecBFKTax; } }
            public global::System.Data.DataColumn decBFRoundColumn { get { return this.columndecBFRound; } }
            public global::System.Data.DataColumn decBFHolsTakenColumn { get { return this.columndecBFHolsTaken; } }
            public global::System.Data.DataColumn decBasicHrsColumn { get { return this.columndecBasicHrs; } }
            public global::System.Data.DataColumn decBasicRateColumn { get { return this.columndecBasicRate; } }
            public global::System.Data.DataColumn decBasicPayColumn { get { return this.columndecBasicPay; } }
            public global::System.Data.DataColumn decProRataDaysWorkedColumn { get { return this.columndecProRataDaysWorked; } }
            public global::System.Data.DataColumn decProRataDaysInPeriodColumn { get { return this.columndecProRataDaysInPeriod; } }
            public global::System.Data.DataColumn lngSSPDaysColumn { get { return this.columnlngSSPDays; } }
            public global::System.Data.DataColumn decSSPAmountColumn { get { return this.columndecSSPAmount; } }
            public global::System.Data.DataColumn lngSSPStdDaysColumn { get { return this.columnlngSSPStdDays; } }
            public global::System.Data.DataColumn lngSSPBasicAdjColumn { get { return this.columnlngSSPBasicAdj; } }
            public global::System.Data.DataColumn decSSPColumn { get { return this.columndecSSP; } }
            public global::System.Data.DataColumn decSMPColumn { get { return this.columndecSMP; } }
            public global::System.Data.DataColumn decSPPColumn { get { return this.columndecSPP; } }
            public global::System.Data.DataColumn decSAPColumn { get { return this.columndecSAP; } }
            public global::System.Data.DataColumn decSMPReclaimColumn { get { return this.columndecSMPReclaim; } }
            public global::System.Data.DataColumn decHolDaysColumn { get { return this.columndecHolDays; } }
            public global::System.Data.DataColumn blnCalculateStudentLoanColumn { get { return this.columnblnCalculateStudentLoan; } }
            public global::System.Data.DataColumn decSLoanDednColumn { get { return this.columndecSLoanDedn; } }
            public global::System.Data.DataColumn decNICarsColumn { get { return this.columndecNICars; } }
            public global::System.Data.DataColumn decTaxGrsColumn { get { return this.columndecTaxGrs; } }
            public global::System.Data.DataColumn decNIEEColumn { get { return this.columndecNIEE; } }
            public global::System.Data.DataColumn decNIERColumn { get { return this.columndecNIER; } }
            public global::System.Data.DataColumn decNITotalColumn { get { return this.columndecNITotal; } }
            public global::System.Data.DataColumn decNIEeRebateColumn { get { return this.columndecNIEeRebate; } }
            public global::System.Data.DataColumn decNIErRebateColumn { get { return this.columndecNIErRebate; } }
            public global::System.Data.DataColumn decTaxColumn { get { return this.columndecTax; } }
            public global::System.Data.DataColumn decNIEeRefundColumn { get { return this.columndecNIEeRefund; } }
            public global::System.Data.DataColumn decNIErRefundColumn { get { return this.columndecNIErRefund; } }
            public global::System.Data.DataColumn strNIRefundNICodeColumn { get { return this.columnstrNIRefundNICode; } }
            public global::System.Data.DataColumn decNetPayColumn { get { return this.columndecNetPay; } }
            public global::System.Data.DataColumn decPayForPeriodColumn { get { return this.columndecPayForPeriod; } }
            public global::System.Data.DataColumn decPayCFColumn { get { return this.columndecPayCF; } }
            public global::System.Data.DataColumn lngCFPeriodsColumn { get { return this.columnlngCFPeriods; } }
            public global::System.Data.DataColumn decKTaxUnpaidColumn { get { return this.columndecKTaxUnpaid; } }
            public global::System.Data.DataColumn decGrossPayColumn { get { return this.columndecGrossPay; } }
            public global::System.Data.DataColumn decTaxCreditsColumn { get { return this.columndecTaxCredits; } }
            public global::System.Data.DataColumn decPensionablePayColumn { get { return this.columndecPensionablePay; } }
            public global::System.Data.DataColumn decPensionDeductionsColumn { get { return this.columndecPensionDeductions; } }
            public global::System.Data.DataColumn decOtherDeductionsColumn { get { return this.columndecOtherDeductions; } }
            public global::System.Data.DataColumn decCFRoundColumn { get { return this.columndecCFRound; } }
            public global::System.Data.DataColumn lngNoWksPayColumn { get { return this.columnlngNoWksPay; } }
            public global::System.Data.DataColumn blnGrossToNetColumn { get { return this.columnblnGrossToNet; } }
            public global::System.Data.DataColumn blnExactNICMethodColumn { get { return this.columnblnExactNICMethod; } }
            public global::System.Data.DataColumn lngPayStatusColumn { get { return this.columnlngPayStatus; } }
            public global::System.Data.DataColumn lngFKPayBackProcessFirstColumn { get { return this.columnlngFKPayBackProcessFirst; } }
            public global::System.Data.DataColumn lngFKPayBackProcessPreviousColumn { get { return this.columnlngFKPayBackProcessPrevious; } }
            public global::System.Data.DataColumn lngFKPayBackProcessNextColumn { get { return this.columnlngFKPayBackProcessNext; } }
            public global::System.Data.DataColumn dtmCreationDateColumn { get { return this.columndtmCreationDate; } }
            public global::System.Data.DataColumn blnPrintAssistantRecordColumn { get { return this.columnblnPrintAssistantRecord; } }
            public global::System.Data.DataColumn decSPPReclaimColumn { get { return this.columndecSPPReclaim; } }
            public global::System.Data.DataColumn decSAPReclaimColumn { get { return this.columndecSAPReclaim; } }
            public global::System.Data.DataColumn decHolidayPayCreditsColumn { get { return this.columndecHolidayPayCredits; } }
            public global::System.Data.DataColumn blnReportsIgnoreColumn { get { return this.columnblnReportsIgnore; } }
            public global::System.Data.DataColumn decCFHolsTakenColumn { get { return this.columndecCFHolsTaken; } }
            public global::System.Data.DataColumn decHolAllowanceColumn { get { return this.columndecHolAllowance; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn decCFTotalFreePayTDColumn { get { return this.columndecCFTotalFreePayTD; } }
            public global::System.Data.DataColumn decCFTotalTaxablePayTDColumn { get { return this.columndecCFTotalTaxablePayTD; } }
            public global::System.Data.DataColumn decBFTaxGrsColumn { get { return this.columndecBFTaxGrs; } }
            public global::System.Data.DataColumn lngNIRecalcFromPeriodColumn { get { return this.columnlngNIRecalcFromPeriod; } }
            public global::System.Data.DataColumn blnPayslipPrintedColumn { get { return this.columnblnPayslipPrinted; } }
            public global::System.Data.DataColumn blnP11NIPrintedColumn { get { return this.columnblnP11NIPrinted; } }
            public global::System.Data.DataColumn blnP11TaxPrintedColumn { get { return this.columnblnP11TaxPrinted; } }
            public global::System.Data.DataColumn blnP11ComboPrintedColumn { get { return this.columnblnP11ComboPrinted; } }
            public global::System.Data.DataColumn blnP45PrintedColumn { get { return this.columnblnP45Printed; } }
            public global::System.Data.DataColumn blnFinalPaymentColumn { get { return this.columnblnFinalPayment; } }
            public global::System.Data.DataColumn strPayslipMessageColumn { get { return this.columnstrPayslipMessage; } }
            public global::System.Data.DataColumn lngChequeNumberColumn { get { return this.columnlngChequeNumber; } }
            public global::System.Data.DataColumn decBFGrossPayColumn { get { return this.columndecBFGrossPay; } }
            public global::System.Data.DataColumn decCFGrossPayColumn { get { return this.columndecCFGrossPay; } }
            public global::System.Data.DataColumn decOSPPColumn { get { return this.columndecOSPP; } }
            public global::System.Data.DataColumn decASPPColumn { get { return this.columndecASPP; } }
            public global::System.Data.DataColumn decOSPPReclaimColumn { get { return this.columndecOSPPReclaim; } }
            public global::System.Data.DataColumn decASPPReclaimColumn { get { return this.columndecASPPReclaim; } }
            public global::System.Data.DataColumn decBFOSPPColumn { get { return this.columndecBFOSPP; } }
            public global::System.Data.DataColumn decBFASPPColumn { get { return this.columndecBFASPP; } }
            public global::System.Data.DataColumn blnDirectorsNIAppliedColumn { get { return this.columnblnDirectorsNIApplied; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn strBACSReferenceColumn { get { return this.columnstrBACSReference; } }
            public global::System.Data.DataColumn decQEPRPColumn { get { return this.columndecQEPRP; } }
            public global::System.Data.DataColumn decDedTaxNICColumn { get { return this.columndecDedTaxNIC; } }
            public global::System.Data.DataColumn decDedNoTaxNICColumn { get { return this.columndecDedNoTaxNIC; } }
            public global::System.Data.DataColumn decDedTaxNoNICColumn { get { return this.columndecDedTaxNoNIC; } }
            public global::System.Data.DataColumn decDedNoTaxNoNICColumn { get { return this.columndecDedNoTaxNoNIC; } }
            public global::System.Data.DataColumn decUKlessForiegnTaxDeductionColumn { get { return this.columndecUKlessForiegnTaxDeduction; } }
            public global::System.Data.DataColumn blnForiegnTaxDeductionColumn { get { return this.columnblnForiegnTaxDeduction; } }
            public global::System.Data.DataColumn decBFUKlessForiegnTaxDeductionColumn { get { return this.columndecBFUKlessForiegnTaxDeduction; } }
            public global::System.Data.DataColumn decBFForeignTaxColumn { get { return this.columndecBFForeignTax; } }
            public global::System.Data.DataColumn decQualifyingEarningsColumn { get { return this.columndecQualifyingEarnings; } }
            public global::System.Data.DataColumn lngLateSubmissionReasonColumn { get { return this.columnlngLateSubmissionReason; } }
            public global::System.Data.DataColumn lngAEContZeroReasonColumn { get { return this.columnlngAEContZeroReason; } }
            public global::System.Data.DataColumn decErNICSavingColumn { get { return this.columndecErNICSaving; } }
            public global::System.Data.DataColumn decErNICReinvestmentColumn { get { return this.columndecErNICReinvestment; } }
            public global::System.Data.DataColumn blnStarterInPeriodColumn { get { return this.columnblnStarterInPeriod; } }
            public global::System.Data.DataColumn blnLeaverInPeriodColumn { get { return this.columnblnLeaverInPeriod; } }
            public global::System.Data.DataColumn dtmPRPStartDateColumn { get { return this.columndtmPRPStartDate; } }
            public global::System.Data.DataColumn dtmPRPEndDateColumn { get { return this.columndtmPRPEndDate; } }
            public global::System.Data.DataColumn decSharedPLColumn { get { return this.columndecSharedPL; } }
            public global::System.Data.DataColumn decBFSharedPLColumn { get { return this.columndecBFSharedPL; } }
            public global::System.Data.DataColumn decSharedPLReclaimColumn { get { return this.columndecSharedPLReclaim; } }
            public global::System.Data.DataColumn dtmDatePayslipEmailedColumn { get { return this.columndtmDatePayslipEmailed; } }
            public global::System.Data.DataColumn dtmUpdateContributionSubmissionsSentColumn { get { return this.columndtmUpdateContributionSubmissionsSent; } }
            public global::System.Data.DataColumn lngenmPRPDefinitionColumn { get { return this.columnlngenmPRPDefinition; } }
            public global::System.Data.DataColumn lngTaxYearColumn { get { return this.columnlngTaxYear; } }
            public global::System.Data.DataColumn lngWFKLocationColumn { get { return this.columnlngWFKLocation; } }
            public global::System.Data.DataColumn lngWFKDivisionColumn { get { return this.columnlngWFKDivision; } }
            public global::System.Data.DataColumn lngWFKDepartmentColumn { get { return this.columnlngWFKDepartment; } }
            public global::System.Data.DataColumn lngenmRowStateColumn { get { return this.columnlngenmRowState; } }
            public global::System.Data.DataColumn lngenmRowSyncStateColumn { get { return this.columnlngenmRowSyncState; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayRow this[int index] { get { return ((vwPortalPayRow)(this.Rows[index])); } }

            public void AddvwPortalPayRow(vwPortalPayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayDataTable cln = ((vwPortalPayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayDataTable(); }

            internal void InitVars() {
                this.columnlngWPKPay = base.Columns["lngWPKPay"];
                this.columnlngPKPay = base.Columns["lngPKPay"];
                this.columnlngWFKEmployee = base.Columns["lngWFKEmployee"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnlngenmPayFrequency = base.Columns["lngenmPayFrequency"];
                this.columnstrNICode = base.Columns["strNICode"];
                this.columnlngenmPaymentMethod = base.Columns["lngenmPaymentMethod"];
                this.columnblnQPayMode = base.Columns["blnQPayMode"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columnstrTaxCode = base.Columns["strTaxCode"];
                this.columnblnCumulativeTaxBasis = base.Columns["blnCumulativeTaxBasis"];
                this.columnblnDirector = base.Columns["blnDirector"];
                this.columndtmDirectorDate = base.Columns["dtmDirectorDate"];
                this.columndecBFNIEarnings = base.Columns["decBFNIEarnings"];
                this.columndecBFNIGrs = base.Columns["decBFNIGrs"];
                this.columndecBFSSP = base.Columns["decBFSSP"];
                this.columndecBFSMP = base.Columns["decBFSMP"];
                this.columndecBFSPP = base.Columns["decBFSPP"];
                this.columndecBFSAP = base.Columns["decBFSAP"];
                this.columndecBFSLoan = base.Columns["decBFSLoan"];
                this.columndecBFWFTC = base.Columns["decBFWFTC"];
                this.columndecP45GP = base.Columns["decP45GP"];
                this.columndecP45Tax = base.Columns["decP45Tax"];
                this.columndecBFGP = base.Columns["decBFGP"];
                this.columndecBFTax = base.Columns["decBFTax"];
                this.columndecBFKTax = base.Columns["decBFKTax"];
                this.columndecBFRound = base.Columns["decBFRound"];
                this.columndecBFHolsTaken = base.Columns["decBFHolsTaken"];
                this.columndecBasicHrs = base.Columns["decBasicHrs"];
                this.columndecBasicRate = base.Columns["decBasicRate"];
                this.columndecBasicPay = base.Columns["decBasicPay"];
                this.columndecProRataDaysWorked = base.Columns["decProRataDaysWorked"];
                this.columndecProRataDaysInPeriod = base.Columns["decProRataDaysInPeriod"];
                this.columnlngSSPDays = base.Columns["lngSSPDays"];
                this.columndecSSPAmount = base.Columns["decSSPAmount"];
                this.columnlngSSPStdDays = base.Columns["lngSSPStdDays"];
                this.columnlngSSPBasicAdj = base.Columns["lngSSPBasicAdj"];
                this.columndecSSP = base.Columns["decSSP"];
                this.columndecSMP = base.Columns["decSMP"];
                this.columndecSPP = base.Columns["decSPP"];
                this.columndecSAP = base.Columns["decSAP"];
                this.columndecSMPReclaim = base.Columns["decSMPReclaim"];
                this.columndecHolDays = base.Columns["decHolDays"];
                this.columnblnCalculateStudentLoan = base.Columns["blnCalculateStudentLoan"];
                this.columndecSLoanDedn = base.Columns["decSLoanDedn"];
                this.columndecNICars = base.Columns["decNICars"];
                this.columndecTaxGrs = base.Columns["decTaxGrs"];
                this.columndecNIEE = base.Columns["decNIEE"];
                this.columndecNIER = base.Columns["decNIER"];
                this.columndecNITotal = base.Columns["decNITotal"];
                this.columndecNIEeRebate = base.Columns["decNIEeRebate"];
                this.columndecNIErRebate = base.Columns["decNIErRebate"];
                this.columndecTax = base.Columns["decTax"];
                this.columndecNIEeRefund = base.Columns["decNIEeRefund"];
                this.columndecNIErRefund = base.Columns["decNIErRefund"];
                this.columnstrNIRefundNICode = base.Columns["strNIRefundNICode"];
                this.columndecNetPay = base.Columns["decNetPay"];
                this.columndecPayForPeriod = base.Columns["decPayForPeriod"];
                this.columndecPayCF = base.Columns["decPayCF"];
                this.columnlngCFPeriods = base.Columns["lngCFPeriods"];
                this.columndecKTaxUnpaid = base.Columns["decKTaxUnpaid"];
                this.columndecGrossPay = base.Columns["decGrossPay"];
                this.columndecTaxCredits = base.Columns["decTaxCredits"];
                this.columndecPensionablePay = base.Columns["decPensionablePay"];
                this.columndecPensionDeductions = base.Columns["decPensionDeductions"];
                this.columndecOtherDeductions = base.Columns["decOtherDeductions"];
                this.columndecCFRound = base.Columns["decCFRound"];
                this.columnlngNoWksPay = base.Columns["lngNoWksPay"];
                this.columnblnGrossToNet = base.Columns["blnGrossToNet"];
                this.columnblnExactNICMethod = base.Columns["blnExactNICMethod"];
                this.columnlngPayStatus = base.Columns["lngPayStatus"];
                this.columnlngFKPayBackProcessFirst = base.Columns["lngFKPayBackProcessFirst"];
                this.columnlngFKPayBackProcessPrevious = base.Columns["lngFKPayBackProcessPrevious"];
                this.columnlngFKPayBackProcessNext = base.Columns["lngFKPayBackProcessNext"];
                this.columndtmCreationDate = base.Columns["dtmCreationDate"];
                this.columnblnPrintAssistantRecord = base.Columns["blnPrintAssistantRecord"];
                this.columndecSPPReclaim = base.Columns["decSPPReclaim"];
                this.columndecSAPReclaim = base.Columns["decSAPReclaim"];
                this.columndecHolidayPayCredits = base.Columns["decHolidayPayCredits"];
                this.columnblnReportsIgnore = base.Columns["blnReportsIgnore"];
                this.columndecCFHolsTaken = base.Columns["decCFHolsTaken"];
                this.columndecHolAllowance = base.Columns["decHolAllowance"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndecCFTotalFreePayTD = base.Columns["decCFTotalFreePayTD"];
                this.columndecCFTotalTaxablePayTD = base.Columns["decCFTotalTaxablePayTD"];
                this.columndecBFTaxGrs = base.Columns["decBFTaxGrs"];
                this.columnlngNIRecalcFromPeriod = base.Columns["lngNIRecalcFromPeriod"];
                this.columnblnPayslipPrinted = base.Columns["blnPayslipPrinted"];
                this.columnblnP11NIPrinted = base.Columns["blnP11NIPrinted"];
                this.columnblnP11TaxPrinted = base.Columns["blnP11TaxPrinted"];
                this.columnblnP11ComboPrinted = base.Columns["blnP11ComboPrinted"];
                this.columnblnP45Printed = base.Columns["blnP45Printed"];
                this.columnblnFinalPayment = base.Columns["blnFinalPayment"];
                this.columnstrPayslipMessage = base.Columns["strPayslipMessage"];
                this.columnlngChequeNumber = base.Columns["lngChequeNumber"];
                this.columndecBFGrossPay = base.Columns["decBFGrossPay"];
                this.columndecCFGrossPay = base.Columns["decCFGrossPay"];
                this.columndecOSPP = base.Columns["decOSPP"];
                this.columndecASPP = base.Columns["decASPP"];
                this.columndecOSPPReclaim = base.Columns["decOSPPReclaim"];
                this.columndecASPPReclaim = base.Columns["decASPPReclaim"];
                this.columndecBFOSPP = base.Columns["decBFOSPP"];
                this.columndecBFASPP = base.Columns["decBFASPP"];
                this.columnblnDirectorsNIApplied = base.Columns["blnDirectorsNIApplied"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnstrBACSReference = base.Columns["strBACSReference"];
                this.columndecQEPRP = base.Columns["decQEPRP"];
                this.columndecDedTaxNIC = base.Columns["decDedTaxNIC"];
                this.columndecDedNoTaxNIC = base.Columns["decDedNoTaxNIC"];
                this.columndecDedTaxNoNIC = base.Columns["decDedTaxNoNIC"];
                this.columndecDedNoTaxNoNIC = base.Columns["decDedNoTaxNoNIC"];
                this.columndecUKlessForiegnTaxDeduction = base.Columns["decUKlessForiegnTaxDeduction"];
                this.columnblnForiegnTaxDeduction = base.Columns["blnForiegnTaxDeduction"];
                this.columndecBFUKlessForiegnTaxDeduction = base.Columns["decBFUKlessForiegnTaxDeduction"];
                this.columndecBFForeignTax = base.Columns["decBFForeignTax"];
                this.columndecQualifyingEarnings = base.Columns["decQualifyingEarnings"];
                this.columnlngLateSubmissionReason = base.Columns["lngLateSubmissionReason"];
                this.columnlngAEContZeroReason = base.Columns["lngAEContZeroReason"];
                this.columndecErNICSaving = base.Columns["decErNICSaving"];
                this.columndecErNICReinvestment = base.Columns["decErNICReinvestment"];
                this.columnblnStarterInPeriod = base.Columns["blnStarterInPeriod"];
                this.columnblnLeaverInPeriod = base.Columns["blnLeaverInPeriod"];
                this.columndtmPRPStartDate = base.Columns["dtmPRPStartDate"];
                this.columndtmPRPEndDate = base.Columns["dtmPRPEndDate"];
                this.columndecSharedPL = base.Columns["decSharedPL"];
                this.columndecBFSharedPL = base.Columns["decBFSharedPL"];
                this.columndecSharedPLReclaim = base.Columns["decSharedPLReclaim"];
                this.columndtmDatePayslipEmailed = base.Columns["dtmDatePayslipEmailed"];
                this.columndtmUpdateContributionSubmissionsSent = base.Columns["dtmUpdateContributionSubmissionsSent"];
                this.columnlngenmPRPDefinition = base.Columns["lngenmPRPDefinition"];
                this.columnlngTaxYear = base.Columns["lngTaxYear"];
                this.columnlngWFKLocation = base.Columns["lngWFKLocation"];
                this.columnlngWFKDivision = base.Columns["lngWFKDivision"];
                this.columnlngWFKDepartment = base.Columns["lngWFKDepartment"];
                this.columnlngenmRowState = base.Columns["lngenmRowState"];
                this.columnlngenmRowSyncState = base.Columns["lngenmRowSyncState"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
            }

            public vwPortalPayRow NewvwPortalPayRow() { return ((vwPortalPayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayRow); }
        }

        public partial class vwPortalPayRow : global::System.Data.DataRow {
            private vwPortalPayDataTable tablevwPortalPay;

            internal vwPortalPayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPay = ((vwPortalPayDataTable)(this.Table)); }

            public long lngWPKPay {
                get {
                    try { return ((long)(this[this.tablevwPortalPay.lngWPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngWPKPayColumn] = value; }
            }

            public int lngPKPay {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngPKPayColumn] = value; }
            }

            public long lngWFKEmployee {
                get {
                    try { return ((long)(this[this.tablevwPortalPay.lngWFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKEmployee' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngWFKEmployeeColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKEmployeeColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKLocationColumn] = value; }
            }

            public int lngenmPayFrequency {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngenmPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPayFrequency' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngenmPayFrequencyColumn] = value; }
            }

            public string strNICode {
                get {
                    try { return ((string)(this[this.tablevwPortalPay.strNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.strNICodeColumn] = value; }
            }

            public int lngenmPaymentMethod {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngenmPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPaymentMethod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngenmPaymentMethodColumn] = value; }
            }

            public bool blnQPayMode {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnQPayModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnQPayModeColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngTaxWMColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngPayWMColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmPayDateColumn] = value; }
            }

            public string strTaxCode {
                get {
                    try { return ((string)(this[this.tablevwPortalPay.strTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.strTaxCodeColumn] = value; }
            }

            public bool blnCumulativeTaxBasis {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCumulativeTaxBasis' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnCumulativeTaxBasisColumn] = value; }
            }

            public bool blnDirector {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnDirectorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirector' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnDirectorColumn] = value; }
            }

            public global::System.DateTime dtmDirectorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmDirectorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmDirectorDateColumn] = value; }
            }

            public decimal decBFNIEarnings {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFNIEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFNIEarnings' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFNIEarningsColumn] = value; }
            }

            public decimal decBFNIGrs {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFNIGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFNIGrs' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFNIGrsColumn] = value; }
            }

            public decimal decBFSSP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSSP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFSSPColumn] = value; }
            }

            public decimal decBFSMP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSMP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFSMPColumn] = value; }
            }

            public decimal decBFSPP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSPP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFSPPColumn] = value; }
            }

            public decimal decBFSAP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSAP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFSAPColumn] = value; }
            }

            public decimal decBFSLoan {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSLoan' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFSLoanColumn] = value; }
            }

            public decimal decBFWFTC {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFWFTCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFWFTC' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFWFTCColumn] = value; }
            }

            public decimal decP45GP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decP45GP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decP45GPColumn] = value; }
            }

            public decimal decP45Tax {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decP45Tax' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decP45TaxColumn] = value; }
            }

            public decimal decBFGP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFGPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFGP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFGPColumn] = value; }
            }

            public decimal decBFTax {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFTax' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFTaxColumn] = value; }
            }

            public decimal decBFKTax {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFKTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFKTax' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFKTaxColumn] = value; }
            }

            public decimal decBFRound {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFRound' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFRoundColumn] = value; }
            }

            public decimal decBFHolsTaken {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFHolsTaken' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFHolsTakenColumn] = value; }
            }

            public decimal decBasicHrs {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBasicHrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBasicHrs' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBasicHrsColumn] = value; }
            }

            public decimal decBasicRate {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBasicRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBasicRate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBasicRateColumn] = value; }
            }

            public decimal decBasicPay {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBasicPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBasicPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBasicPayColumn] = value; }
            }

            public decimal decProRataDaysWorked {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decProRataDaysWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decProRataDaysWorked' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decProRataDaysWorkedColumn] = value; }
            }

            public decimal decProRataDaysInPeriod {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decProRataDaysInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decProRataDaysInPeriod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decProRataDaysInPeriodColumn] = value; }
            }

            public int lngSSPDays {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngSSPDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPDays' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngSSPDaysColumn] = value; }
            }

            public decimal decSSPAmount {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSSPAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSSPAmount' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSSPAmountColumn] = value; }
            }

            public int lngSSPStdDays {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngSSPStdDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPStdDays' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngSSPStdDaysColumn] = value; }
            }

            public int lngSSPBasicAdj {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngSSPBasicAdjColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPBasicAdj' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngSSPBasicAdjColumn] = value; }
            }

            public decimal decSSP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSSP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSSPColumn] = value; }
            }

            public decimal decSMP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSMP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSMPColumn] = value; }
            }

            public decimal decSPP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSPP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSPPColumn] = value; }
            }

            public decimal decSAP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSAP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSAPColumn] = value; }
            }

            public decimal decSMPReclaim {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSMPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSMPReclaim' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSMPReclaimColumn] = value; }
            }

            public decimal decHolDays {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decHolDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decHolDays' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decHolDaysColumn] = value; }
            }

            public bool blnCalculateStudentLoan {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnCalculateStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCalculateStudentLoan' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnCalculateStudentLoanColumn] = value; }
            }

            public decimal decSLoanDedn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSLoanDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSLoanDedn' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSLoanDednColumn] = value; }
            }

            public decimal decNICars {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNICarsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNICars' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNICarsColumn] = value; }
            }

            public decimal decTaxGrs {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decTaxGrs' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decTaxGrsColumn] = value; }
            }

            public decimal decNIEE {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNIEE' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNIEEColumn] = value; }
            }

            public decimal decNIER {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNIER' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNIERColumn] = value; }
            }

            public decimal decNITotal {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNITotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNITotal' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNITotalColumn] = value; }
            }

            public decimal decNIEeRebate {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNIEeRebate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNIEeRebateColumn] = value; }
            }

            public decimal decNIErRebate {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNIErRebate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNIErRebateColumn] = value; }
            }

            public decimal decTax {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decTax' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decTaxColumn] = value; }
            }

            public decimal decNIEeRefund {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNIEeRefund' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNIEeRefundColumn] = value; }
            }

            public decimal decNIErRefund {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNIErRefund' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNIErRefundColumn] = value; }
            }

            public string strNIRefundNICode {
                get {
                    try { return ((string)(this[this.tablevwPortalPay.strNIRefundNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNIRefundNICode' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.strNIRefundNICodeColumn] = value; }
            }

            public decimal decNetPay {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decNetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decNetPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decNetPayColumn] = value; }
            }

            public decimal decPayForPeriod {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decPayForPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decPayForPeriod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decPayForPeriodColumn] = value; }
            }

            public decimal decPayCF {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decPayCFColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decPayCF' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decPayCFColumn] = value; }
            }

            public int lngCFPeriods {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngCFPeriodsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCFPeriods' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngCFPeriodsColumn] = value; }
            }

            public decimal decKTaxUnpaid {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decKTaxUnpaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decKTaxUnpaid' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decKTaxUnpaidColumn] = value; }
            }

            public decimal decGrossPay {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decGrossPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decGrossPayColumn] = value; }
            }

            public decimal decTaxCredits {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decTaxCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decTaxCredits' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decTaxCreditsColumn] = value; }
            }

            public decimal decPensionablePay {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decPensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decPensionablePay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decPensionablePayColumn] = value; }
            }

            public decimal decPensionDeductions {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decPensionDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decPensionDeductions' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decPensionDeductionsColumn] = value; }
            }

            public decimal decOtherDeductions {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decOtherDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decOtherDeductions' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decOtherDeductionsColumn] = value; }
            }

            public decimal decCFRound {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decCFRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decCFRound' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decCFRoundColumn] = value; }
            }

            public int lngNoWksPay {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngNoWksPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNoWksPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngNoWksPayColumn] = value; }
            }

            public bool blnGrossToNet {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnGrossToNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnGrossToNet' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnGrossToNetColumn] = value; }
            }

            public bool blnExactNICMethod {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnExactNICMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExactNICMethod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnExactNICMethodColumn] = value; }
            }

            public int lngPayStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngPayStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayStatus' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngPayStatusColumn] = value; }
            }

            public int lngFKPayBackProcessFirst {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKPayBackProcessFirstColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessFirst' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKPayBackProcessFirstColumn] = value; }
            }

            public int lngFKPayBackProcessPrevious {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKPayBackProcessPreviousColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessPrevious' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKPayBackProcessPreviousColumn] = value; }
            }

            public int lngFKPayBackProcessNext {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKPayBackProcessNextColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayBackProcessNext' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKPayBackProcessNextColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmCreationDateColumn] = value; }
            }

            public bool blnPrintAssistantRecord {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnPrintAssistantRecordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintAssistantRecord' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnPrintAssistantRecordColumn] = value; }
            }

            public decimal decSPPReclaim {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSPPReclaim' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSPPReclaimColumn] = value; }
            }

            public decimal decSAPReclaim {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSAPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSAPReclaim' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSAPReclaimColumn] = value; }
            }

            public decimal decHolidayPayCredits {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decHolidayPayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decHolidayPayCredits' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decHolidayPayCreditsColumn] = value; }
            }

            public bool blnReportsIgnore {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnReportsIgnoreColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReportsIgnore' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnReportsIgnoreColumn] = value; }
            }

            public decimal decCFHolsTaken {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decCFHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decCFHolsTaken' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decCFHolsTakenColumn] = value; }
            }

            public decimal decHolAllowance {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decHolAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decHolAllowance' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decHolAllowanceColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnHolidayHoursColumn] = value; }
            }

            public decimal decCFTotalFreePayTD {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decCFTotalFreePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decCFTotalFreePayTD' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decCFTotalFreePayTDColumn] = value; }
            }

            public decimal decCFTotalTaxablePayTD {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decCFTotalTaxablePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decCFTotalTaxablePayTD' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decCFTotalTaxablePayTDColumn] = value; }
            }

            public decimal decBFTaxGrs {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFTaxGrs' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFTaxGrsColumn] = value; }
            }

            public int lngNIRecalcFromPeriod {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngNIRecalcFromPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNIRecalcFromPeriod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngNIRecalcFromPeriodColumn] = value; }
            }

            public bool blnPayslipPrinted {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnPayslipPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayslipPrinted' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnPayslipPrintedColumn] = value; }
            }

            public bool blnP11NIPrinted {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnP11NIPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11NIPrinted' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnP11NIPrintedColumn] = value; }
            }

            public bool blnP11TaxPrinted {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnP11TaxPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11TaxPrinted' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnP11TaxPrintedColumn] = value; }
            }

            public bool blnP11ComboPrinted {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnP11ComboPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11ComboPrinted' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnP11ComboPrintedColumn] = value; }
            }

            public bool blnP45Printed {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnP45PrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP45Printed' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnP45PrintedColumn] = value; }
            }

            public bool blnFinalPayment {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnFinalPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFinalPayment' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnFinalPaymentColumn] = value; }
            }

            public string strPayslipMessage {
                get {
                    try { return ((string)(this[this.tablevwPortalPay.strPayslipMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayslipMessage' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.strPayslipMessageColumn] = value; }
            }

            public int lngChequeNumber {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngChequeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngChequeNumber' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngChequeNumberColumn] = value; }
            }

            public decimal decBFGrossPay {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFGrossPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFGrossPayColumn] = value; }
            }

            public decimal decCFGrossPay {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decCFGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decCFGrossPay' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decCFGrossPayColumn] = value; }
            }

            public decimal decOSPP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decOSPP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decOSPPColumn] = value; }
            }

            public decimal decASPP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decASPP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decASPPColumn] = value; }
            }

            public decimal decOSPPReclaim {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decOSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decOSPPReclaim' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decOSPPReclaimColumn] = value; }
            }

            public decimal decASPPReclaim {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decASPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decASPPReclaim' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decASPPReclaimColumn] = value; }
            }

            public decimal decBFOSPP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFOSPP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFOSPPColumn] = value; }
            }

            public decimal decBFASPP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFASPP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFASPPColumn] = value; }
            }

            public bool blnDirectorsNIApplied {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnDirectorsNIAppliedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirectorsNIApplied' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnDirectorsNIAppliedColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngFKRTILogColumn] = value; }
            }

            public string strBACSReference {
                get {
                    try { return ((string)(this[this.tablevwPortalPay.strBACSReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBACSReference' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.strBACSReferenceColumn] = value; }
            }

            public decimal decQEPRP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decQEPRPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decQEPRP' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decQEPRPColumn] = value; }
            }

            public decimal decDedTaxNIC {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decDedTaxNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decDedTaxNIC' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decDedTaxNICColumn] = value; }
            }

            public decimal decDedNoTaxNIC {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decDedNoTaxNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decDedNoTaxNIC' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decDedNoTaxNICColumn] = value; }
            }

            public decimal decDedTaxNoNIC {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decDedTaxNoNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decDedTaxNoNIC' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decDedTaxNoNICColumn] = value; }
            }

            public decimal decDedNoTaxNoNIC {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decDedNoTaxNoNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decDedNoTaxNoNIC' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decDedNoTaxNoNICColumn] = value; }
            }

            public decimal decUKlessForiegnTaxDeduction {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decUKlessForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decUKlessForiegnTaxDeduction' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decUKlessForiegnTaxDeductionColumn] = value; }
            }

            public bool blnForiegnTaxDeduction {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForiegnTaxDeduction' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnForiegnTaxDeductionColumn] = value; }
            }

            public decimal decBFUKlessForiegnTaxDeduction {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFUKlessForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFUKlessForiegnTaxDeduction' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFUKlessForiegnTaxDeductionColumn] = value; }
            }

            public decimal decBFForeignTax {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFForeignTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFForeignTax' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFForeignTaxColumn] = value; }
            }

            public decimal decQualifyingEarnings {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decQualifyingEarnings' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decQualifyingEarningsColumn] = value; }
            }

            public int lngLateSubmissionReason {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngLateSubmissionReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLateSubmissionReason' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngLateSubmissionReasonColumn] = value; }
            }

            public int lngAEContZeroReason {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngAEContZeroReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEContZeroReason' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngAEContZeroReasonColumn] = value; }
            }

            public decimal decErNICSaving {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decErNICSavingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decErNICSaving' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decErNICSavingColumn] = value; }
            }

            public decimal decErNICReinvestment {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decErNICReinvestmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decErNICReinvestment' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decErNICReinvestmentColumn] = value; }
            }

            public bool blnStarterInPeriod {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnStarterInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStarterInPeriod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnStarterInPeriodColumn] = value; }
            }

            public bool blnLeaverInPeriod {
                get {
                    try { return ((bool)(this[this.tablevwPortalPay.blnLeaverInPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLeaverInPeriod' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.blnLeaverInPeriodColumn] = value; }
            }

            public global::System.DateTime dtmPRPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmPRPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStartDate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmPRPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmPRPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmPRPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEndDate' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmPRPEndDateColumn] = value; }
            }

            public decimal decSharedPL {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSharedPL' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSharedPLColumn] = value; }
            }

            public decimal decBFSharedPL {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decBFSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSharedPL' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decBFSharedPLColumn] = value; }
            }

            public decimal decSharedPLReclaim {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPay.decSharedPLReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSharedPLReclaim' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.decSharedPLReclaimColumn] = value; }
            }

            public global::System.DateTime dtmDatePayslipEmailed {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmDatePayslipEmailedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDatePayslipEmailed' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmDatePayslipEmailedColumn] = value; }
            }

            public global::System.DateTime dtmUpdateContributionSubmissionsSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalPay.dtmUpdateContributionSubmissionsSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmUpdateContributionSubmissionsSent' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.dtmUpdateContributionSubmissionsSentColumn] = value; }
            }

            public int lngenmPRPDefinition {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngenmPRPDefinitionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPRPDefinition' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngenmPRPDefinitionColumn] = value; }
            }

            public int lngTaxYear {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxYear' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngTaxYearColumn] = value; }
            }

            public int lngWFKLocation {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngWFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKLocation' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngWFKLocationColumn] = value; }
            }

            public int lngWFKDivision {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngWFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKDivision' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngWFKDivisionColumn] = value; }
            }

            public int lngWFKDepartment {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngWFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKDepartment' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngWFKDepartmentColumn] = value; }
            }

            public int lngenmRowState {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngenmRowStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRowState' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngenmRowStateColumn] = value; }
            }

            public int lngenmRowSyncState {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngenmRowSyncStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRowSyncState' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngenmRowSyncStateColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalPay.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'vwPortalPay' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPay.lngenmPortalRowStatusColumn] = value; }
            }
        }
    }
}
