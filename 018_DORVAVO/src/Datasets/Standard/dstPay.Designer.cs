namespace DORVAVO.Datasets.Standard {
    

    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPay : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayDataTable : global::System.Data.TypedTableBase<tblPayRow> {

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnlngPKPay = base.Columns["lngPKPay"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnlngFKLUTaxYear = base.Columns["lngFKLUTaxYear"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columnlngFKLUPaymentMethod = base.Columns["lngFKLUPaymentMethod"];
                this.columnblnQPayMode = base.Columns["blnQPayMode"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columnstrTaxCode = base.Columns["strTaxCode"];
                this.columnblnCumulativeTaxBasis = base.Columns["blnCumulativeTaxBasis"];
                this.columnblnDirector = base.Columns["blnDirector"];
                this.columndtmDirectorDate = base.Columns["dtmDirectorDate"];
                this.columndblBFNIEarnings = base.Columns["dblBFNIEarnings"];
                this.columndblBFNIGrs = base.Columns["dblBFNIGrs"];
                this.columndblBFSSP = base.Columns["dblBFSSP"];
                this.columndblBFSMP = base.Columns["dblBFSMP"];
                this.columndblBFSPP = base.Columns["dblBFSPP"];
                this.columndblBFSAP = base.Columns["dblBFSAP"];
                this.columndblBFSLoan = base.Columns["dblBFSLoan"];
                this.columndblBFWFTC = base.Columns["dblBFWFTC"];
                this.columndblP45GP = base.Columns["dblP45GP"];
                this.columndblP45Tax = base.Columns["dblP45Tax"];
                this.columndblBFGP = base.Columns["dblBFGP"];
                this.columndblBFTax = base.Columns["dblBFTax"];
                this.columndblBFKTax = base.Columns["dblBFKTax"];
                this.columndblBFRound = base.Columns["dblBFRound"];
                this.columndblBFHolsTaken = base.Columns["dblBFHolsTaken"];
                this.columndblBasicHrs = base.Columns["dblBasicHrs"];
                this.columndblBasicRate = base.Columns["dblBasicRate"];
                this.columndblBasicPay = base.Columns["dblBasicPay"];
                this.columndblProRataDaysWorked = base.Columns["dblProRataDaysWorked"];
                this.columndblProRataDaysInPeriod = base.Columns["dblProRataDaysInPeriod"];
                this.columnlngSSPDays = base.Columns["lngSSPDays"];
                this.columndblSSPAmount = base.Columns["dblSSPAmount"];
                this.columnlngSSPStdDays = base.Columns["lngSSPStdDays"];
                this.columnlngSSPBasicAdj = base.Columns["lngSSPBasicAdj"];
                this.columndblSSP = base.Columns["dblSSP"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columndblSPP = base.Columns["dblSPP"];
                this.columndblSAP = base.Columns["dblSAP"];
                this.columndblSMPReclaim = base.Columns["dblSMPReclaim"];
                this.columndblHolDays = base.Columns["dblHolDays"];
                this.columnblnCalculateStudentLoan = base.Columns["blnCalculateStudentLoan"];
                this.columndblSLoanDedn = base.Columns["dblSLoanDedn"];
                this.columndblNICars = base.Columns["dblNICars"];
                this.columndblTaxGrs = base.Columns["dblTaxGrs"];
                this.columndblNIEE = base.Columns["dblNIEE"];
                this.columndblNIER = base.Columns["dblNIER"];
                this.columndblNITotal = base.Columns["dblNITotal"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIErRebate = base.Columns["dblNIErRebate"];
                this.columndblTax = base.Columns["dblTax"];
                this.columndblNIEeRefund = base.Columns["dblNIEeRefund"];
                this.columndblNIErRefund = base.Columns["dblNIErRefund"];
                this.columnstrNIRefundNICode = base.Columns["strNIRefundNICode"];
                this.columndblNetPay = base.Columns["dblNetPay"];
                this.columndblPayForPeriod = base.Columns["dblPayForPeriod"];
                this.columndblPayCF = base.Columns["dblPayCF"];
                this.columnlngCFPeriods = base.Columns["lngCFPeriods"];
                this.columndblKTaxUnpaid = base.Columns["dblKTaxUnpaid"];
                this.columndblGrossPay = base.Columns["dblGrossPay"];
                this.columndblTaxCredits = base.Columns["dblTaxCredits"];
                this.columndblPensionDeductions = base.Columns["dblPensionDeductions"];
                this.columndblOtherDeductions = base.Columns["dblOtherDeductions"];
                this.columndblCFRound = base.Columns["dblCFRound"];
                this.columnlngNoWksPay = base.Columns["lngNoWksPay"];
                this.columnblnGrossToNet = base.Columns["blnGrossToNet"];
                this.columnblnExactNICMethod = base.Columns["blnExactNICMethod"];
                this.columnlngPayStatus = base.Columns["lngPayStatus"];
                this.columnlngFKPayBackProcessFirst = base.Columns["lngFKPayBackProcessFirst"];
                this.columnlngFKPayBackProcessPrevious = base.Columns["lngFKPayBackProcessPrevious"];
                this.columnlngFKPayBackProcessNext = base.Columns["lngFKPayBackProcessNext"];
                this.columndtmCreationDate = base.Columns["dtmCreationDate"];
                this.columnblnPrintAssistantRecord = base.Columns["blnPrintAssistantRecord"];
                this.columndblSPPReclaim = base.Columns["dblSPPReclaim"];
                this.columndblSAPReclaim = base.Columns["dblSAPReclaim"];
                this.columndblHolidayPayCredits = base.Columns["dblHolidayPayCredits"];
                this.columnblnReportsIgnore = base.Columns["blnReportsIgnore"];
                this.columndblCFHolsTaken = base.Columns["dblCFHolsTaken"];
                this.columndblHolAllowance = base.Columns["dblHolAllowance"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndblCFTotalFreePayTD = base.Columns["dblCFTotalFreePayTD"];
                this.columndblCFTotalTaxablePayTD = base.Columns["dblCFTotalTaxablePayTD"];
                this.columndblBFTaxGrs = base.Columns["dblBFTaxGrs"];
                this.columnlngNIRecalcFromPeriod = base.Columns["lngNIRecalcFromPeriod"];
                this.columnblnPayslipPrinted = base.Columns["blnPayslipPrinted"];
                this.columnblnP11NIPrinted = base.Columns["blnP11NIPrinted"];
                this.columnblnP11TaxPrinted = base.Columns["blnP11TaxPrinted"];
                this.columnblnP11ComboPrinted = base.Columns["blnP11ComboPrinted"];
                this.columnblnP45Printed = base.Columns["blnP45Printed"];
                this.columnblnFinalPayment = base.Columns["blnFinalPayment"];
                this.columnstrPayslipMessage = base.Columns["strPayslipMessage"];
                this.columnlngChequeNumber = base.Columns["lngChequeNumber"];
                this.columndblBFGrossPay = base.Columns["dblBFGrossPay"];
                this.columndblCFGrossPay = base.Columns["dblCFGrossPay"];
                this.columndblOSPP = base.Columns["dblOSPP"];
                this.columndblOSPPReclaim = base.Columns["dblOSPPReclaim"];
                this.columndblBFOSPP = base.Columns["dblBFOSPP"];
                this.columnblnDirectorsNIApplied = base.Columns["blnDirectorsNIApplied"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnstrBACSReference = base.Columns["strBACSReference"];
                this.columndblQEPRP = base.Columns["dblQEPRP"];
                this.columndblDedTaxNIC = base.Columns["dblDedTaxNIC"];
                this.columndblDedNoTaxNIC = base.Columns["dblDedNoTaxNIC"];
                this.columndblDedTaxNoNIC = base.Columns["dblDedTaxNoNIC"];
                this.columndblDedNoTaxNoNIC = base.Columns["dblDedNoTaxNoNIC"];
                this.columndblUKlessForiegnTaxDeduction = base.Columns["dblUKlessForiegnTaxDeduction"];
                this.columnblnForiegnTaxDeduction = base.Columns["blnForiegnTaxDeduction"];
                this.columndblBFUKlessForiegnTaxDeduction = base.Columns["dblBFUKlessForiegnTaxDeduction"];
                this.columndblBFForeignTax = base.Columns["dblBFForeignTax"];
                this.columndblQualifyingEarnings = base.Columns["dblQualifyingEarnings"];
                this.columnlngLateSubmissionReason = base.Columns["lngLateSubmissionReason"];
                this.columnlngAEContZeroReason = base.Columns["lngAEContZeroReason"];
                this.columndblErNICSaving = base.Columns["dblErNICSaving"];
                this.columndblErNICReinvestment = base.Columns["dblErNICReinvestment"];
                this.columnblnStarterInPeriod = base.Columns["blnStarterInPeriod"];
                this.columnblnLeaverInPeriod = base.Columns["blnLeaverInPeriod"];
                this.columndtmPRPStartDate = base.Columns["dtmPRPStartDate"];
                this.columndtmPRPEndDate = base.Columns["dtmPRPEndDate"];
                this.columndblSharedPL = base.Columns["dblSharedPL"];
                this.columndblBFSharedPL = base.Columns["dblBFSharedPL"];
                this.columndblSharedPLReclaim = base.Columns["dblSharedPLReclaim"];
                this.columndtmDatePayslipEmailed = base.Columns["dtmDatePayslipEmailed"];
                this.columnlngWPKPay = base.Columns["lngWPKPay"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columndtmUpdateContributionSubmissionsSent = base.Columns["dtmUpdateContributionSubmissionsSent"];
                this.columnlngenmPRPDefinition = base.Columns["lngenmPRPDefinition"];
                this.columndblPensionablePay = base.Columns["dblPensionablePay"];
                this.columnlngenmContributionSubmissionMethod = base.Columns["lngenmContributionSubmissionMethod"];
                this.columnlngenmContributionSubmissionStatus = base.Columns["lngenmContributionSubmissionStatus"];
                this.columnlngWFKEmployee = base.Columns["lngWFKEmployee"];
                this.columnlngenmInvoiceStatus = base.Columns["lngenmInvoiceStatus"];
                this.columnlngWFKPortalRegistration = base.Columns["lngWFKPortalRegistration"];
                this.columndblTaxableBenefitTP = base.Columns["dblTaxableBenefitTP"];
                this.columndblBFTaxableBenefit = base.Columns["dblBFTaxableBenefit"];
                this.columnblnBroughtForward = base.Columns["blnBroughtForward"];
                this.columnlngenmReprocessingReason = base.Columns["lngenmReprocessingReason"];
                this.columnlngenmReprocessingCharge = base.Columns["lngenmReprocessingCharge"];
            }
        }
    }
}
#pragma warning restore 1591
