/*
 * Inserts one pay record by copying 142 typed arguments, in order, into the positional parameters
 * of the adapter's insert command and then running that command once against the database.
 * Nullable value arguments that have no value, and most null strings, become DBNull.Value so that
 * the column receives SQL NULL; a null strBACSReference instead stops the call with an exception.
 * The method opens the command's connection only if it is not already open, and closes it again
 * only when it found it closed. This leaves a connection that the caller opened still open when
 * the method returns. The return value is the count that ExecuteNonQuery reports.
 */
namespace DORVAVO.Datasets.Standard.dstPayTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblPayTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Runs a single-row insert and returns the affected-row count from ExecuteNonQuery.
        /// DebuggerNonUserCode lets the debugger step over this body. DataObjectMethod with Insert
        /// and true marks it as the default insert method for data-bound components such as
        /// ObjectDataSource. Argument position is what matters: the Nth argument is written to
        /// InsertCommand.Parameters[N-1], not matched by name. Adding, removing or reordering an
        /// argument therefore has to be matched by the same change to the command's parameter
        /// collection and SQL. Otherwise values silently land in the wrong columns.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(int lngFKEmployee, int lngFKDivision, int lngFKDepartment, int lngFKLocation, int lngFKLUTaxYear, int lngFKLUPayFrequency, int lngFKLUNICode, int lngFKLUPaymentMethod, bool blnQPayMode, global::System.Nullable<int> lngTaxWM, global::System.Nullable<int> lngPayWM, global::System.Nullable<global::System.DateTime> dtmPayDate, string strTaxCode, bool blnCumulativeTaxBasis, bool blnDirector, global::System.Nullable<global::System.DateTime> dtmDirectorDate, global::System.Nullable<double> dblBFNIEarnings, global::System.Nullable<double> dblBFNIGrs, global::System.Nullable<double> dblBFSSP, global::System.Nullable<double> dblBFSMP, global::System.Nullable<double> dblBFSPP, global::System.Nullable<double> dblBFSAP, global::System.Nullable<double> dblBFSLoan, global::System.Nullable<double> dblBFWFTC, global::System.Nullable<double> dblP45GP, global::System.Nullable<double> dblP45Tax, global::System.Nullable<double> dblBFGP, global::System.Nullable<double> dblBFTax, global::System.Nullable<double> dblBFKTax, global::System.Nullable<double> dblBFRound, global::System.Nullable<double> dblBFHolsTaken, global::System.Nullable<double> dblBasicHrs, global::System.Nullable<double> dblBasicRate, global::System.Nullable<double> dblBasicPay, global::System.Nullable<double> dblProRataDaysWorked, global::System.Nullable<double> dblProRataDaysInPeriod, global::System.Nullable<int> lngSSPDays, global::System.Nullable<double> dblSSPAmount, global::System.Nullable<int> lngSSPStdDays, global::System.Nullable<int> lngSSPBasicAdj, global::System.Nullable<double> dblSSP, global::System.Nullable<double> dblSMP, global::System.Nullable<double> dblSPP, global::System.Nullable<double> dblSAP, global::System.Nullable<double> dblSMPReclaim, global::System.Nullable<double> dblHolDays, bool blnCalculateStudentLoan, global::System.Nullable<double> dblSLoanDedn, global::System.Nullable<double> dblNICars, global::System.Nullable<double> dblTaxGrs, global::System.Nullable<double> dblNIEE, global::System.Nullable<double> dblNIER, global::System.Nullable<double> dblNITotal, global::System.Nullable<double> dblNIEeRebate, global::System.Nullable<double> dblNIErRebate, global::System.Nullable<double> dblTax, global::System.Nullable<double> dblNIEeRefund, global::System.Nullable<double> dblNIErRefund, string strNIRefundNICode, global::System.Nullable<double> dblNetPay, global::System.Nullable<double> dblPayForPeriod, global::System.Nullable<double> dblPayCF, global::System.Nullable<int> lngCFPeriods, global::System.Nullable<double> dblKTaxUnpaid, global::System.Nullable<double> dblGrossPay, global::System.Nullable<double> dblTaxCredits, global::System.Nullable<double> dblPensionDeductions, global::System.Nullable<double> dblOtherDeductions, global::System.Nullable<double> dblCFRound, global::System.Nullable<int> lngNoWksPay, bool blnGrossToNet, bool blnExactNICMethod, global::System.Nullable<int> lngPayStatus, global::System.Nullable<int> lngFKPayBackProcessFirst, global::System.Nullable<int> lngFKPayBackProcessPrevious, global::System.Nullable<int> lngFKPayBackProcessNext, global::System.Nullable<global::System.DateTime> dtmCreationDate, bool blnPrintAssistantRecord, global::System.Nullable<double> dblSPPReclaim, global::System.Nullable<double> dblSAPReclaim, global::System.Nullable<double> dblHolidayPayCredits, bool blnReportsIgnore, global::System.Nullable<double> dblCFHolsTaken, global::System.Nullable<double> dblHolAllowance, bool blnHolidayHours, global::System.Nullable<double> dblCFTotalFreePayTD, global::System.Nullable<double> dblCFTotalTaxablePayTD, global::System.Nullable<double> dblBFTaxGrs, global::System.Nullable<int> lngNIRecalcFromPeriod, bool blnPayslipPrinted, bool blnP11NIPrinted, bool blnP11TaxPrinted, bool blnP11ComboPrinted, bool blnP45Printed, bool blnFinalPayment, string strPayslipMessage, global::System.Nullable<int> lngChequeNumber, global::System.Nullable<double> dblBFGrossPay, global::System.Nullable<double> dblCFGrossPay, global::System.Nullable<double> dblOSPP, global::System.Nullable<double> dblOSPPReclaim, global::System.Nullable<double> dblBFOSPP, bool blnDirectorsNIApplied, int lngFKRTILog, string strBACSReference, global::System.Nullable<double> dblQEPRP, global::System.Nullable<double> dblDedTaxNIC, global::System.Nullable<double> dblDedNoTaxNIC, global::System.Nullable<double> dblDedTaxNoNIC, global::System.Nullable<double> dblDedNoTaxNoNIC, global::System.Nullable<double> dblUKlessForiegnTaxDeduction, bool blnForiegnTaxDeduction, global::System.Nullable<double> dblBFUKlessForiegnTaxDeduction, global::System.Nullable<double> dblBFForeignTax, global::System.Nullable<double> dblQualifyingEarnings, int lngLateSubmissionReason, int lngAEContZeroReason, double dblErNICSaving, double dblErNICReinvestment, bool blnStarterInPeriod, bool blnLeaverInPeriod, System.DateTime dtmPRPStartDate, System.DateTime dtmPRPEndDate, double dblSharedPL, double dblBFSharedPL, double dblSharedPLReclaim, System.DateTime dtmDatePayslipEmailed, long lngWPKPay, int lngenmPortalRowStatus, System.DateTime dtmUpdateContributionSubmissionsSent, int lngenmPRPDefinition, double dblPensionablePay, int lngenmContributionSubmissionMethod, int lngenmContributionSubmissionStatus, long lngWFKEmployee, int lngenmInvoiceStatus, long lngWFKPortalRegistration, double dblTaxableBenefitTP, double dblBFTaxableBenefit, bool blnBroughtForward, int lngenmReprocessingReason, int lngenmReprocessingCharge) {
            // Index 0 takes the first argument, and the indexes rise by one per argument up to
            // 141. Each cast only restates the argument's own type before the value is boxed into
            // the object-typed Value property. Values are assigned to the shared command object,
            // so they stay on it until the next call overwrites them.
            this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKEmployee));
            this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKDivision));
            this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKDepartment));
            this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKLocation));
            this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngFKLUTaxYear));
            this.Adapter.InsertCommand.Parameters[5].Value = ((int)(lngFKLUPayFrequency));
            this.Adapter.InsertCommand.Parameters[6].Value = ((int)(lngFKLUNICode));
            this.Adapter.InsertCommand.Parameters[7].Value = ((int)(lngFKLUPaymentMethod));
            // Plain bool arguments have no null path. False is written as false, not as NULL.
            this.Adapter.InsertCommand.Parameters[8].Value = ((bool)(blnQPayMode));
            // This is the pattern used for every Nullable<T> argument. For example, lngTaxWM = 5
            // writes 5 to Parameters[9], while lngTaxWM = null takes the else branch and writes
            // DBNull.Value.
            if ((lngTaxWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((int)(lngTaxWM.Value));
            }
            else {
                // DBNull.Value is what ADO.NET sends as a database NULL. Leaving the Value as a
                // plain null would not mean the same thing to the provider.
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((lngPayWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((int)(lngPayWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            // For a DateTime? the unwrapped DateTime is stored, so its Kind and time-of-day pass
            // through unchanged. A missing date becomes NULL rather than a default date.
            if ((dtmPayDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((System.DateTime)(dtmPayDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            // Strings are tested for null, not for emptiness. An empty string is written as an
            // empty string, and only null becomes DBNull.Value.
            if ((strTaxCode == null)) {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = ((string)(strTaxCode));
            }
            // These two flags are required arguments and are written straight through with no null
            // handling.
            this.Adapter.InsertCommand.Parameters[13].Value = ((bool)(blnCumulativeTaxBasis));
            this.Adapter.InsertCommand.Parameters[14].Value = ((bool)(blnDirector));
            // The director date is optional and independent of blnDirector. True with no date
            // still writes NULL here.
            if ((dtmDirectorDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((System.DateTime)(dtmDirectorDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            // This is the first of the double? arguments. For example, dblBFNIEarnings = 123.45
            // writes 123.45 to Parameters[16], and null writes DBNull.Value. No rounding or
            // validation is applied before the value reaches the database.
            if ((dblBFNIEarnings.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[16].Value = ((double)(dblBFNIEarnings.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((double)(dblBFNIGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((dblBFSSP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[18].Value = ((double)(dblBFSSP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((dblBFSMP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((double)(dblBFSMP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblBFSPP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((double)(dblBFSPP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((dblBFSAP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[21].Value = ((double)(dblBFSAP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblBFSLoan.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((double)(dblBFSLoan.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblBFWFTC.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((double)(dblBFWFTC.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            // dblP45GP and dblP45Tax fill indexes 24 and 25. Each is tested on its own, so one can
            // be NULL while the other holds a value.
            if ((dblP45GP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((double)(dblP45GP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblP45Tax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((double)(dblP45Tax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            // The brought-forward totals at indexes 26 through 30 follow the same rule. Zero is a
            // real value and is stored as 0, not as NULL.
            if ((dblBFGP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((double)(dblBFGP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblBFTax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((double)(dblBFTax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dblBFKTax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((double)(dblBFKTax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((dblBFRound.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[29].Value = ((double)(dblBFRound.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((dblBFHolsTaken.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((double)(dblBFHolsTaken.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            // dblBasicHrs, dblBasicRate and dblBasicPay are stored exactly as passed. The method
            // does not check that pay equals hours times rate, so any such relationship must be
            // kept by the caller.
            if ((dblBasicHrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((double)(dblBasicHrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((dblBasicRate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((double)(dblBasicRate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((dblBasicPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((double)(dblBasicPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            // Days worked and days in period are stored without any division or range check. A
            // zero in either one is written as 0.
            if ((dblProRataDaysWorked.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((double)(dblProRataDaysWorked.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblProRataDaysInPeriod.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((double)(dblProRataDaysInPeriod.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            // Index 36 switches from double to int?. The parameter defined at this position on the
            // command has to accept an integer value.
            if ((lngSSPDays.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((int)(lngSSPDays.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((dblSSPAmount.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[37].Value = ((double)(dblSSPAmount.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            // Both int? arguments at indexes 38 and 39 are unwrapped to int, or become NULL when
            // absent.
            if ((lngSSPStdDays.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((int)(lngSSPStdDays.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((lngSSPBasicAdj.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((int)(lngSSPBasicAdj.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((dblSSP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((double)(dblSSP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((dblSMP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((double)(dblSMP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblSPP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((double)(dblSPP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblSAP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[43].Value = ((double)(dblSAP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((dblSMPReclaim.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((double)(dblSMPReclaim.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dblHolDays.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[45].Value = ((double)(dblHolDays.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            // blnCalculateStudentLoan is a required bool placed between nullable doubles. It is
            // written directly, and dblSLoanDedn at index 47 stays optional whatever the flag
            // says.
            this.Adapter.InsertCommand.Parameters[46].Value = ((bool)(blnCalculateStudentLoan));
            if ((dblSLoanDedn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[47].Value = ((double)(dblSLoanDedn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblNICars.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((double)(dblNICars.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            // Indexes 49 through 57 hold the tax and NI amounts. Each one is nullable and written
            // independently, so totals such as dblNITotal are not derived from dblNIEE and dblNIER
            // here.
            if ((dblTaxGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[49].Value = ((double)(dblTaxGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dblNIEE.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((double)(dblNIEE.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblNIER.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((double)(dblNIER.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblNITotal.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((double)(dblNITotal.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((dblNIEeRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[53].Value = ((double)(dblNIEeRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((double)(dblNIErRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblTax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((double)(dblTax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((dblNIEeRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[56].Value = ((double)(dblNIEeRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[57].Value = ((double)(dblNIErRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            // strNIRefundNICode uses the string rule: null becomes DBNull.Value, and any other
            // value, including empty, is written as is.
            if ((strNIRefundNICode == null)) {
                this.Adapter.InsertCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[58].Value = ((string)(strNIRefundNICode));
            }
            // The pay totals at indexes 59 through 68 are stored as given. The method computes
            // none of them from the deductions or gross values.
            if ((dblNetPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[59].Value = ((double)(dblNetPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            if ((dblPayForPeriod.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[60].Value = ((double)(dblPayForPeriod.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            if ((dblPayCF.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[61].Value = ((double)(dblPayCF.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            // lngCFPeriods is an int? among doubles and follows the same unwrap-or-NULL rule.
            if ((lngCFPeriods.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[62].Value = ((int)(lngCFPeriods.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((dblKTaxUnpaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[63].Value = ((double)(dblKTaxUnpaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            if ((dblGrossPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[64].Value = ((double)(dblGrossPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((dblTaxCredits.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[65].Value = ((double)(dblTaxCredits.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((dblPensionDeductions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[66].Value = ((double)(dblPensionDeductions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            if ((dblOtherDeductions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[67].Value = ((double)(dblOtherDeductions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((dblCFRound.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[68].Value = ((double)(dblCFRound.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[68].Value = global::System.DBNull.Value;
            }
            // lngNoWksPay at index 69 is the last optional value before the two required flags at
            // indexes 70 and 71.
            if ((lngNoWksPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[69].Value = ((int)(lngNoWksPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[69].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[70].Value = ((bool)(blnGrossToNet));
            this.Adapter.InsertCommand.Parameters[71].Value = ((bool)(blnExactNICMethod));
            // lngPayStatus is optional here. A null status becomes NULL in the column rather than
            // a default code.
            if ((lngPayStatus.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[72].Value = ((int)(lngPayStatus.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            // The three pay-back-process references at indexes 73, 74 and 75 are tested
            // separately. Any combination of present and NULL values is accepted and written.
            if ((lngFKPayBackProcessFirst.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[73].Value = ((int)(lngFKPayBackProcessFirst.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayBackProcessPrevious.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[74].Value = ((int)(lngFKPayBackProcessPrevious.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayBackProcessNext.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[75].Value = ((int)(lngFKPayBackProcessNext.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            // dtmCreationDate is taken from the caller and is not filled with the current time.
            // Null leaves the column NULL, unless the database supplies its own default.
            if ((dtmCreationDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[76].Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[76].Value = global::System.DBNull.Value;
            }
            // This required flag sits between the nullable creation date and the reclaim amounts.
            this.Adapter.InsertCommand.Parameters[77].Value = ((bool)(blnPrintAssistantRecord));
            if ((dblSPPReclaim.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[78].Value = ((double)(dblSPPReclaim.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            if ((dblSAPReclaim.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[79].Value = ((double)(dblSAPReclaim.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[79].Value = global::System.DBNull.Value;
            }
            // dblHolidayPayCredits uses the standard double? rule. A null value becomes
            // DBNull.Value.
            if ((dblHolidayPayCredits.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[80].Value = ((double)(dblHolidayPayCredits.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            // blnReportsIgnore is always written. Passing false stores false rather than NULL.
            this.Adapter.InsertCommand.Parameters[81].Value = ((bool)(blnReportsIgnore));
            if ((dblCFHolsTaken.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[82].Value = ((double)(dblCFHolsTaken.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((dblHolAllowance.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[83].Value = ((double)(dblHolAllowance.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            // blnHolidayHours at index 84 is required, while the holiday amounts on each side of
            // it, at indexes 82, 83 and 85 onward, are optional.
            this.Adapter.InsertCommand.Parameters[84].Value = ((bool)(blnHolidayHours));
            if ((dblCFTotalFreePayTD.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[85].Value = ((double)(dblCFTotalFreePayTD.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            if ((dblCFTotalTaxablePayTD.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[86].Value = ((double)(dblCFTotalTaxablePayTD.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[86].Value = global::System.DBNull.Value;
            }
            if ((dblBFTaxGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[87].Value = ((double)(dblBFTaxGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[87].Value = global::System.DBNull.Value;
            }
            // lngNIRecalcFromPeriod is optional, and an absent period number is stored as NULL.
            if ((lngNIRecalcFromPeriod.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[88].Value = ((int)(lngNIRecalcFromPeriod.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[88].Value = global::System.DBNull.Value;
            }
            // The six required flags at indexes 89 through 94 are written in this fixed order.
            // Swapping two of these arguments at a call site compiles without error, because they
            // share a type, but it stores each flag in the other's column.
            this.Adapter.InsertCommand.Parameters[89].Value = ((bool)(blnPayslipPrinted));
            this.Adapter.InsertCommand.Parameters[90].Value = ((bool)(blnP11NIPrinted));
            this.Adapter.InsertCommand.Parameters[91].Value = ((bool)(blnP11TaxPrinted));
            this.Adapter.InsertCommand.Parameters[92].Value = ((bool)(blnP11ComboPrinted));
            this.Adapter.InsertCommand.Parameters[93].Value = ((bool)(blnP45Printed));
            this.Adapter.InsertCommand.Parameters[94].Value = ((bool)(blnFinalPayment));
            // A null payslip message becomes NULL, and an empty message is stored as an empty
            // string.
            if ((strPayslipMessage == null)) {
                this.Adapter.InsertCommand.Parameters[95].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[95].Value = ((string)(strPayslipMessage));
            }
            // lngChequeNumber is an int?. Null writes NULL, and any number, including 0, is stored
            // as given.
            if ((lngChequeNumber.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[96].Value = ((int)(lngChequeNumber.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            if ((dblBFGrossPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[97].Value = ((double)(dblBFGrossPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            if ((dblCFGrossPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[98].Value = ((double)(dblCFGrossPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[98].Value = global::System.DBNull.Value;
            }
            // The OSPP amounts at indexes 99, 100 and 101 are each optional and independent.
            if ((dblOSPP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[99].Value = ((double)(dblOSPP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[99].Value = global::System.DBNull.Value;
            }
            if ((dblOSPPReclaim.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[100].Value = ((double)(dblOSPPReclaim.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            if ((dblBFOSPP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[101].Value = ((double)(dblBFOSPP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[101].Value = global::System.DBNull.Value;
            }
            // blnDirectorsNIApplied and lngFKRTILog are required. A zero RTI log reference is
            // written as 0, not as NULL.
            this.Adapter.InsertCommand.Parameters[102].Value = ((bool)(blnDirectorsNIApplied));
            this.Adapter.InsertCommand.Parameters[103].Value = ((int)(lngFKRTILog));
            // strBACSReference is the only string argument that may not be null. Throwing
            // ArgumentNullException here ends the call before any connection is opened or command
            // run. However, indexes 0 through 103 have already been set on the shared command and
            // keep those values.
            if ((strBACSReference == null)) {
                throw new global::System.ArgumentNullException("strBACSReference");
            }
            else {
                // An empty BACS reference passes this check and is stored as an empty string,
                // because only null is rejected.
                this.Adapter.InsertCommand.Parameters[104].Value = ((string)(strBACSReference));
            }
            // From index 105 to 114 the earlier pattern resumes: each double? is unwrapped, or
            // becomes DBNull.Value when it has no value.
            if ((dblQEPRP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[105].Value = ((double)(dblQEPRP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[105].Value = global::System.DBNull.Value;
            }
            if ((dblDedTaxNIC.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[106].Value = ((double)(dblDedTaxNIC.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            if ((dblDedNoTaxNIC.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[107].Value = ((double)(dblDedNoTaxNIC.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[107].Value = global::System.DBNull.Value;
            }
            if ((dblDedTaxNoNIC.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[108].Value = ((double)(dblDedTaxNoNIC.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            if ((dblDedNoTaxNoNIC.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[109].Value = ((double)(dblDedNoTaxNoNIC.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            if ((dblUKlessForiegnTaxDeduction.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[110].Value = ((double)(dblUKlessForiegnTaxDeduction.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            // blnForiegnTaxDeduction is a required bool placed between the nullable foreign-tax
            // amounts at indexes 110 and 112.
            this.Adapter.InsertCommand.Parameters[111].Value = ((bool)(blnForiegnTaxDeduction));
            if ((dblBFUKlessForiegnTaxDeduction.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[112].Value = ((double)(dblBFUKlessForiegnTaxDeduction.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            if ((dblBFForeignTax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[113].Value = ((double)(dblBFForeignTax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            // dblQualifyingEarnings at index 114 is the last nullable argument. Every parameter
            // after it is written without a null check.
            if ((dblQualifyingEarnings.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[114].Value = ((double)(dblQualifyingEarnings.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            // Indexes 115 through 141 take plain value types, so these columns always receive a
            // concrete value. A caller with no meaningful value must still choose one, such as 0,
            // false or a DateTime.
            this.Adapter.InsertCommand.Parameters[115].Value = ((int)(lngLateSubmissionReason));
            this.Adapter.InsertCommand.Parameters[116].Value = ((int)(lngAEContZeroReason));
            this.Adapter.InsertCommand.Parameters[117].Value = ((double)(dblErNICSaving));
            this.Adapter.InsertCommand.Parameters[118].Value = ((double)(dblErNICReinvestment));
            this.Adapter.InsertCommand.Parameters[119].Value = ((bool)(blnStarterInPeriod));
            this.Adapter.InsertCommand.Parameters[120].Value = ((bool)(blnLeaverInPeriod));
            // Both PRP dates are non-nullable. A caller passing default(DateTime) sends that date
            // literally, and some database date types may reject it.
            this.Adapter.InsertCommand.Parameters[121].Value = ((System.DateTime)(dtmPRPStartDate));
            this.Adapter.InsertCommand.Parameters[122].Value = ((System.DateTime)(dtmPRPEndDate));
            this.Adapter.InsertCommand.Parameters[123].Value = ((double)(dblSharedPL));
            this.Adapter.InsertCommand.Parameters[124].Value = ((double)(dblBFSharedPL));
            this.Adapter.InsertCommand.Parameters[125].Value = ((double)(dblSharedPLReclaim));
            // dtmDatePayslipEmailed is also a plain DateTime, so "not yet emailed" cannot be
            // stored as NULL through this method.
            this.Adapter.InsertCommand.Parameters[126].Value = ((System.DateTime)(dtmDatePayslipEmailed));
            // lngWPKPay is a long, unlike the int keys earlier. The parameter at index 127 has to
            // hold a 64-bit value, or large numbers will fail or be cut down by the provider.
            this.Adapter.InsertCommand.Parameters[127].Value = ((long)(lngWPKPay));
            this.Adapter.InsertCommand.Parameters[128].Value = ((int)(lngenmPortalRowStatus));
            this.Adapter.InsertCommand.Parameters[129].Value = ((System.DateTime)(dtmUpdateContributionSubmissionsSent));
            this.Adapter.InsertCommand.Parameters[130].Value = ((int)(lngenmPRPDefinition));
            this.Adapter.InsertCommand.Parameters[131].Value = ((double)(dblPensionablePay));
            this.Adapter.InsertCommand.Parameters[132].Value = ((int)(lngenmContributionSubmissionMethod));
            this.Adapter.InsertCommand.Parameters[133].Value = ((int)(lngenmContributionSubmissionStatus));
            // lngWFKEmployee and lngWFKPortalRegistration are both long, while the lngenm status
            // arguments around them are int.
            this.Adapter.InsertCommand.Parameters[134].Value = ((long)(lngWFKEmployee));
            this.Adapter.InsertCommand.Parameters[135].Value = ((int)(lngenmInvoiceStatus));
            this.Adapter.InsertCommand.Parameters[136].Value = ((long)(lngWFKPortalRegistration));
            this.Adapter.InsertCommand.Parameters[137].Value = ((double)(dblTaxableBenefitTP));
            this.Adapter.InsertCommand.Parameters[138].Value = ((double)(dblBFTaxableBenefit));
            // blnBroughtForward is always written, followed by the two reprocessing ints that
            // complete the 142 values.
            this.Adapter.InsertCommand.Parameters[139].Value = ((bool)(blnBroughtForward));
            this.Adapter.InsertCommand.Parameters[140].Value = ((int)(lngenmReprocessingReason));
            this.Adapter.InsertCommand.Parameters[141].Value = ((int)(lngenmReprocessingCharge));
            // The state is recorded before anything is opened, so that the finally block can
            // restore the connection to the condition it was found in.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            // ConnectionState is a flags enum, so the Open bit is tested with a bitwise AND. A
            // state that already includes Open skips the Open call.
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // The method opens the connection only when it is needed. A caller that keeps a
                // connection open across several calls avoids reopening it each time.
                this.Adapter.InsertCommand.Connection.Open();
            }
            // returnValue is assigned only inside the try. If ExecuteNonQuery throws, the
            // exception propagates after the finally block runs, and nothing is returned.
            int returnValue;
            try {
                // ExecuteNonQuery runs the insert once and returns the number of rows the
                // statement reports as affected, normally 1 for a single-row insert.
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only when it was recorded as exactly Closed before the
                // call. This happens even when the insert threw. A connection the caller had
                // opened is left open.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            // The affected-row count is returned unchanged, and the method does not check it.
            return returnValue;
        }
    }
}
