/*
 * Deletes one row by binding every original column value of that row to the adapter's delete
 * command and running the command directly. Non-nullable columns take one parameter slot each.
 * Each nullable column and most string columns take two consecutive slots: a flag of 0 or 1, then
 * the value or DBNull. Binding is purely by position, so the method's argument order, the indices
 * written here and the parameter order inside the command must stay in step. After binding, the
 * connection is opened if needed, the statement runs once, and the connection is closed again only
 * if it was closed before the call.
 */
namespace DORVAVO.Datasets.Multitables.dstxPortalPayTableAdapters {

    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblPortalPayTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Returns the row count that ExecuteNonQuery reports for the delete command. The method
        /// does not inspect that count: a result of zero is handed back to the caller, not raised
        /// as an error. It fills 232 parameter slots, 0 to 231, from the original values, in
        /// declaration order. A null Original_strBACSReference stops the call with
        /// ArgumentNullException before any connection is opened. The DataObjectMethod attribute
        /// marks this as the default delete method for data-bound components.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Delete(int Original_lngWPKPay, int Original_lngPKPay, int Original_lngWFKEmployee, int Original_lngFKEmployee, int Original_lngFKDivision, int Original_lngFKDepartment, int Original_lngFKLocation, int Original_lngFKLUTaxYear, int Original_lngFKLUPayFrequency, int Original_lngFKLUNICode, int Original_lngFKLUPaymentMethod, bool Original_blnQPayMode, global::System.Nullable<int> Original_lngTaxWM, global::System.Nullable<int> Original_lngPayWM, global::System.Nullable<global::System.DateTime> Original_dtmPayDate, string Original_strTaxCode, bool Original_blnCumulativeTaxBasis, bool Original_blnDirector, global::System.Nullable<global::System.DateTime> Original_dtmDirectorDate, global::System.Nullable<double> Original_dblBFNIEarnings, global::System.Nullable<double> Original_dblBFNIGrs, global::System.Nullable<double> Original_dblBFSSP, global::System.Nullable<double> Original_dblBFSMP, global::System.Nullable<double> Original_dblBFSPP, global::System.Nullable<double> Original_dblBFSAP, global::System.Nullable<double> Original_dblBFSLoan, global::System.Nullable<double> Original_dblBFWFTC, global::System.Nullable<double> Original_dblP45GP, global::System.Nullable<double> Original_dblP45Tax, global::System.Nullable<double> Original_dblBFGP, global::System.Nullable<double> Original_dblBFTax, global::System.Nullable<double> Original_dblBFKTax, global::System.Nullable<double> Original_dblBFRound, global::System.Nullable<double> Original_dblBFHolsTaken, global::System.Nullable<double> Original_dblBasicHrs, global::System.Nullable<double> Original_dblBasicRate, global::System.Nullable<double> Original_dblBasicPay, global::System.Nullable<double> Original_dblProRataDaysWorked, global::System.Nullable<double> Original_dblProRataDaysInPeriod, global::System.Nullable<int> Original_lngSSPDays, global::System.Nullable<double> Original_dblSSPAmount, global::System.Nullable<int> Original_lngSSPStdDays, global::System.Nullable<int> Original_lngSSPBasicAdj, global::System.Nullable<double> Original_dblSSP, global::System.Nullable<double> Original_dblSMP, global::System.Nullable<double> Original_dblSPP, global::System.Nullable<double> Original_dblSAP, global::System.Nullable<double> Original_dblSMPReclaim, global::System.Nullable<double> Original_dblHolDays, bool Original_blnCalculateStudentLoan, global::System.Nullable<double> Original_dblSLoanDedn, global::System.Nullable<double> Original_dblNICars, global::System.Nullable<double> Original_dblTaxGrs, global::System.Nullable<double> Original_dblNIEE, global::System.Nullable<double> Original_dblNIER, global::System.Nullable<double> Original_dblNITotal, global::System.Nullable<double> Original_dblNIEeRebate, global::System.Nullable<double> Original_dblNIErRebate, global::System.Nullable<double> Original_dblTax, global::System.Nullable<double> Original_dblNIEeRefund, global::System.Nullable<double> Original_dblNIErRefund, string Original_strNIRefundNICode, global::System.Nullable<double> Original_dblNetPay, global::System.Nullable<double> Original_dblPayForPeriod, global::System.Nullable<double> Original_dblPayCF, global::System.Nullable<int> Original_lngCFPeriods, global::System.Nullable<double> Original_dblKTaxUnpaid, global::System.Nullable<double> Original_dblGrossPay, global::System.Nullable<double> Original_dblTaxCredits, global::System.Nullable<double> Original_dblPensionablePay, global::System.Nullable<double> Original_dblPensionDeductions, global::System.Nullable<double> Original_dblOtherDeductions, global::System.Nullable<double> Original_dblCFRound, global::System.Nullable<int> Original_lngNoWksPay, bool Original_blnGrossToNet, bool Original_blnExactNICMethod, global::System.Nullable<int> Original_lngPayStatus, global::System.Nullable<int> Original_lngFKPayBackProcessFirst, global::System.Nullable<int> Original_lngFKPayBackProcessPrevious, global::System.Nullable<int> Original_lngFKPayBackProcessNext, global::System.Nullable<global::System.DateTime> Original_dtmCreationDate, bool Original_blnPrintAssistantRecord, global::System.Nullable<double> Original_dblSPPReclaim, global::System.Nullable<double> Original_dblSAPReclaim, global::System.Nullable<double> Original_dblHolidayPayCredits, bool Original_blnReportsIgnore, global::System.Nullable<double> Original_dblCFHolsTaken, global::System.Nullable<double> Original_dblHolAllowance, bool Original_blnHolidayHours, global::System.Nullable<double> Original_dblCFTotalFreePayTD, global::System.Nullable<double> Original_dblCFTotalTaxablePayTD, global::System.Nullable<double> Original_dblBFTaxGrs, global::System.Nullable<int> Original_lngNIRecalcFromPeriod, bool Original_blnPayslipPrinted, bool Original_blnP11NIPrinted, bool Original_blnP11TaxPrinted, bool Original_blnP11ComboPrinted, bool Original_blnP45Printed, bool Original_blnFinalPayment, string Original_strPayslipMessage, global::System.Nullable<int> Original_lngChequeNumber, global::System.Nullable<double> Original_dblBFGrossPay, global::System.Nullable<double> Original_dblCFGrossPay, global::System.Nullable<double> Original_dblOSPP, global::System.Nullable<double> Original_dblASPP, global::System.Nullable<double> Original_dblOSPPReclaim, global::System.Nullable<double> Original_dblASPPReclaim, global::System.Nullable<double> Original_dblBFOSPP, global::System.Nullable<double> Original_dblBFASPP, bool Original_blnDirectorsNIApplied, int Original_lngFKRTILog, string Original_strBACSReference, global::System.Nullable<double> Original_dblQEPRP, global::System.Nullable<double> Original_dblDedTaxNIC, global::System.Nullable<double> Original_dblDedNoTaxNIC, global::System.Nullable<double> Original_dblDedTaxNoNIC, global::System.Nullable<double> Original_dblDedNoTaxNoNIC, global::System.Nullable<double> Original_dblUKlessForiegnTaxDeduction, bool Original_blnForiegnTaxDeduction, global::System.Nullable<double> Original_dblBFUKlessForiegnTaxDeduction, global::System.Nullable<double> Original_dblBFForeignTax, global::System.Nullable<double> Original_dblQualifyingEarnings, int Original_lngLateSubmissionReason, int Original_lngAEContZeroReason, double Original_dblErNICSaving, double Original_dblErNICReinvestment, bool Original_blnStarterInPeriod, bool Original_blnLeaverInPeriod, System.DateTime Original_dtmPRPStartDate, System.DateTime Original_dtmPRPEndDate, double Original_dblSharedPL, double Original_dblBFSharedPL, double Original_dblSharedPLReclaim, int Original_lngEnmPortalRowStatus, System.DateTime Original_dtmDatePayslipEmailed, System.DateTime Original_dtmUpdateContributionSubmissionsSent, global::System.Nullable<int> Original_lngenmPRPDefinition, global::System.Nullable<int> Original_lngenmStudentLoanPlanType_1718) {
            // Slots 0 to 11 hold eleven non-nullable ints and one bool. A value type here cannot
            // be null, so there is no flag slot and no DBNull branch; argument k in this leading
            // run lands in slot k.
            this.Adapter.DeleteCommand.Parameters[0].Value = ((int)(Original_lngWPKPay));
            // The int cast does not change the value. The number is boxed when it is stored,
            // because Parameter.Value is typed object.
            this.Adapter.DeleteCommand.Parameters[1].Value = ((int)(Original_lngPKPay));
            this.Adapter.DeleteCommand.Parameters[2].Value = ((int)(Original_lngWFKEmployee));
            this.Adapter.DeleteCommand.Parameters[3].Value = ((int)(Original_lngFKEmployee));
            this.Adapter.DeleteCommand.Parameters[4].Value = ((int)(Original_lngFKDivision));
            this.Adapter.DeleteCommand.Parameters[5].Value = ((int)(Original_lngFKDepartment));
            this.Adapter.DeleteCommand.Parameters[6].Value = ((int)(Original_lngFKLocation));
            this.Adapter.DeleteCommand.Parameters[7].Value = ((int)(Original_lngFKLUTaxYear));
            this.Adapter.DeleteCommand.Parameters[8].Value = ((int)(Original_lngFKLUPayFrequency));
            this.Adapter.DeleteCommand.Parameters[9].Value = ((int)(Original_lngFKLUNICode));
            this.Adapter.DeleteCommand.Parameters[10].Value = ((int)(Original_lngFKLUPaymentMethod));
            // Slot 11 ends the one-slot-per-argument run. From the next argument on, nullable
            // columns expand to two slots each, so slot numbers no longer match argument
            // positions.
            this.Adapter.DeleteCommand.Parameters[11].Value = ((bool)(Original_blnQPayMode));
            // Worked example for the flag-and-value pair. Original_lngTaxWM = 4 sets slot 12 to 0
            // and slot 13 to 4. Original_lngTaxWM = null sets slot 12 to 1 and slot 13 to
            // DBNull.Value. The flag tells the command text whether an original value exists.
            if ((Original_lngTaxWM.HasValue == true)) {
                // The flag is written as a boxed int, and 0 means the original value is present.
                this.Adapter.DeleteCommand.Parameters[12].Value = ((object)(0));
                // Reading .Value only inside the HasValue branch means it cannot throw
                // InvalidOperationException for a null argument.
                this.Adapter.DeleteCommand.Parameters[13].Value = ((int)(Original_lngTaxWM.Value));
            }
            else {
                // Flag 1 marks a missing original value. DBNull.Value, not a C# null, is the
                // ADO.NET marker for a database NULL in a parameter.
                this.Adapter.DeleteCommand.Parameters[12].Value = ((object)(1));
                // Both branches write both slots of the pair. A value left in a slot by an earlier
                // call on the same command object therefore cannot survive into this one.
                this.Adapter.DeleteCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            // Pair 14/15 uses the same layout. While only nullable arguments follow one another,
            // each next pair starts two slots after the previous one.
            if ((Original_lngPayWM.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[14].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[15].Value = ((int)(Original_lngPayWM.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[14].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmPayDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[16].Value = ((object)(0));
                // The unwrapped date is bound as System.DateTime. No time zone or precision
                // conversion happens in this method.
                this.Adapter.DeleteCommand.Parameters[17].Value = ((System.DateTime)(Original_dtmPayDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[16].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            // Strings use the same two-slot layout but test for a null reference instead of
            // HasValue, so the branch order is reversed: the null case comes first and sets flag
            // 1.
            if ((Original_strTaxCode == null)) {
                this.Adapter.DeleteCommand.Parameters[18].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[18].Value = ((object)(0));
                // Any non-null string is bound unchanged with flag 0. That includes an empty or
                // whitespace-only string, so only a null reference produces DBNull here.
                this.Adapter.DeleteCommand.Parameters[19].Value = ((string)(Original_strTaxCode));
            }
            // Two plain bools take the single slots 20 and 21. That shifts the next nullable pair
            // to 22/23.
            this.Adapter.DeleteCommand.Parameters[20].Value = ((bool)(Original_blnCumulativeTaxBasis));
            this.Adapter.DeleteCommand.Parameters[21].Value = ((bool)(Original_blnDirector));
            if ((Original_dtmDirectorDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[22].Value = ((object)(0));
                // The director date pair 22/23 follows the DateTime rule above: the flag is 0 and
                // the date is bound, or the flag is 1 and DBNull is bound.
                this.Adapter.DeleteCommand.Parameters[23].Value = ((System.DateTime)(Original_dtmDirectorDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[22].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            // An unbroken run of nullable pairs starts here and lasts to slot 83. Flags sit on
            // even slots and values on the next odd slot, beginning with this argument at 24/25.
            if ((Original_dblBFNIEarnings.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[24].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[25].Value = ((double)(Original_dblBFNIEarnings.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[24].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNIGrs.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[26].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[27].Value = ((double)(Original_dblBFNIGrs.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[26].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFSSP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[28].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[29].Value = ((double)(Original_dblBFSSP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[28].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFSMP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[30].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[31].Value = ((double)(Original_dblBFSMP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[30].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFSPP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[32].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[33].Value = ((double)(Original_dblBFSPP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[32].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFSAP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[34].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[35].Value = ((double)(Original_dblBFSAP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[34].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            // Worked index: Original_dblBFSLoan is the seventh double in the run that began at 24,
            // so its flag is at 24 + 2 × 6 = 36 and its value at 37.
            if ((Original_dblBFSLoan.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[36].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[37].Value = ((double)(Original_dblBFSLoan.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[36].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFWFTC.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[38].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[39].Value = ((double)(Original_dblBFWFTC.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[38].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((Original_dblP45GP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[40].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[41].Value = ((double)(Original_dblP45GP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[40].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((Original_dblP45Tax.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[42].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[43].Value = ((double)(Original_dblP45Tax.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[42].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFGP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[44].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[45].Value = ((double)(Original_dblBFGP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[44].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFTax.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[46].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[47].Value = ((double)(Original_dblBFTax.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[46].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFKTax.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[48].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[49].Value = ((double)(Original_dblBFKTax.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[48].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFRound.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[50].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[51].Value = ((double)(Original_dblBFRound.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[50].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFHolsTaken.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[52].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[53].Value = ((double)(Original_dblBFHolsTaken.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[52].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            // Worked example: Original_dblBasicHrs = 37.5 sets slot 54 to 0 and slot 55 to 37.5. A
            // whole number passed as 40.0 is still bound as a double, not converted to an int.
            if ((Original_dblBasicHrs.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[54].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[55].Value = ((double)(Original_dblBasicHrs.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[54].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBasicRate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[56].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[57].Value = ((double)(Original_dblBasicRate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[56].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBasicPay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[58].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[59].Value = ((double)(Original_dblBasicPay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[58].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            if ((Original_dblProRataDaysWorked.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[60].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[61].Value = ((double)(Original_dblProRataDaysWorked.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[60].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((Original_dblProRataDaysInPeriod.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[62].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[63].Value = ((double)(Original_dblProRataDaysInPeriod.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[62].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            // Nullable ints inside the double run keep the pair layout; only the cast on the value
            // differs. Original_lngSSPDays therefore takes 64/65 between two double pairs.
            if ((Original_lngSSPDays.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[64].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[65].Value = ((int)(Original_lngSSPDays.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[64].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSSPAmount.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[66].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[67].Value = ((double)(Original_dblSSPAmount.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[66].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((Original_lngSSPStdDays.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[68].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[69].Value = ((int)(Original_lngSSPStdDays.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[68].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((Original_lngSSPBasicAdj.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[70].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[71].Value = ((int)(Original_lngSSPBasicAdj.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[70].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[71].Value = global::System.DBNull.Value;
            }
            // Original_dblSSP at 72/73 is a separate argument from Original_dblSSPAmount at 66/67.
            // Each is checked and bound independently, so one can be null while the other carries
            // a value.
            if ((Original_dblSSP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[72].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[73].Value = ((double)(Original_dblSSP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[72].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSMP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[74].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[75].Value = ((double)(Original_dblSMP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[74].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSPP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[76].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[77].Value = ((double)(Original_dblSPP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[76].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[77].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSAP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[78].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[79].Value = ((double)(Original_dblSAP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[78].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[79].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSMPReclaim.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[80].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[81].Value = ((double)(Original_dblSMPReclaim.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[80].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[81].Value = global::System.DBNull.Value;
            }
            // This pair, 82/83, closes the run that began at slot 24: thirty arguments, sixty
            // slots, with no single-slot column between them.
            if ((Original_dblHolDays.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[82].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[83].Value = ((double)(Original_dblHolDays.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[82].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            // The single bool in slot 84 breaks the even/odd rhythm. From here, flags land on odd
            // slots, starting with 85 for the next pair.
            this.Adapter.DeleteCommand.Parameters[84].Value = ((bool)(Original_blnCalculateStudentLoan));
            // Worked example: Original_dblSLoanDedn = 12.0 sets slot 85 to 0 and slot 86 to 12.0.
            // Passing null instead sets 85 to 1 and 86 to DBNull.
            if ((Original_dblSLoanDedn.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[85].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[86].Value = ((double)(Original_dblSLoanDedn.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[85].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[86].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNICars.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[87].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[88].Value = ((double)(Original_dblNICars.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[87].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[88].Value = global::System.DBNull.Value;
            }
            if ((Original_dblTaxGrs.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[89].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[90].Value = ((double)(Original_dblTaxGrs.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[89].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIEE.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[91].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[92].Value = ((double)(Original_dblNIEE.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[91].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            // The NIEE and NIER pairs, 91/92 and 93/94, are separate from the NITotal pair at
            // 95/96. The method binds each from its own argument and computes nothing from the
            // other two.
            if ((Original_dblNIER.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[93].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[94].Value = ((double)(Original_dblNIER.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[93].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNITotal.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[95].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[96].Value = ((double)(Original_dblNITotal.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[95].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIEeRebate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[97].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[98].Value = ((double)(Original_dblNIEeRebate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[97].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[98].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIErRebate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[99].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[100].Value = ((double)(Original_dblNIErRebate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[99].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            if ((Original_dblTax.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[101].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[102].Value = ((double)(Original_dblTax.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[101].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[102].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIEeRefund.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[103].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[104].Value = ((double)(Original_dblNIEeRefund.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[103].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[104].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIErRefund.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[105].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[106].Value = ((double)(Original_dblNIErRefund.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[105].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            // The second nullable string takes 107/108. As with the tax code, the null check comes
            // first, and an empty string is treated as a present value.
            if ((Original_strNIRefundNICode == null)) {
                this.Adapter.DeleteCommand.Parameters[107].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[107].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[108].Value = ((string)(Original_strNIRefundNICode));
            }
            // Pairs resume at 109/110 directly after the string pair, because a string pair
            // occupies two slots exactly like a nullable value pair.
            if ((Original_dblNetPay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[109].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[110].Value = ((double)(Original_dblNetPay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[109].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPayForPeriod.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[111].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[112].Value = ((double)(Original_dblPayForPeriod.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[111].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPayCF.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[113].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[114].Value = ((double)(Original_dblPayCF.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[113].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            // Original_lngCFPeriods is an int pair at 115/116 inside a run of doubles. Only the
            // value cast differs from its neighbours.
            if ((Original_lngCFPeriods.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[115].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[116].Value = ((int)(Original_lngCFPeriods.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[115].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            if ((Original_dblKTaxUnpaid.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[117].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[118].Value = ((double)(Original_dblKTaxUnpaid.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[117].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            if ((Original_dblGrossPay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[119].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[120].Value = ((double)(Original_dblGrossPay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[119].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            if ((Original_dblTaxCredits.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[121].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[122].Value = ((double)(Original_dblTaxCredits.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[121].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPensionablePay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[123].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[124].Value = ((double)(Original_dblPensionablePay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[123].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPensionDeductions.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[125].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[126].Value = ((double)(Original_dblPensionDeductions.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[125].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            if ((Original_dblOtherDeductions.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[127].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[128].Value = ((double)(Original_dblOtherDeductions.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[127].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFRound.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[129].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[130].Value = ((double)(Original_dblCFRound.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[129].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            // Original_lngNoWksPay at 131/132 is the last pair before two plain bools. Those bools
            // push the following pair to 135/136.
            if ((Original_lngNoWksPay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[131].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[132].Value = ((int)(Original_lngNoWksPay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[131].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            // Slots 133 and 134 are single bools with no flag. A bool argument has no null case to
            // signal.
            this.Adapter.DeleteCommand.Parameters[133].Value = ((bool)(Original_blnGrossToNet));
            this.Adapter.DeleteCommand.Parameters[134].Value = ((bool)(Original_blnExactNICMethod));
            if ((Original_lngPayStatus.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[135].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[136].Value = ((int)(Original_lngPayStatus.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[135].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[136].Value = global::System.DBNull.Value;
            }
            // The three link columns take 137/138, 139/140 and 141/142. Each is tested on its own,
            // so any mix of null and non-null links is bound faithfully.
            if ((Original_lngFKPayBackProcessFirst.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[137].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[138].Value = ((int)(Original_lngFKPayBackProcessFirst.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[137].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKPayBackProcessPrevious.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[139].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[140].Value = ((int)(Original_lngFKPayBackProcessPrevious.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[139].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[140].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKPayBackProcessNext.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[141].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[142].Value = ((int)(Original_lngFKPayBackProcessNext.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[141].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            // Original_dtmCreationDate at 143/144 is a nullable date. A null creation date becomes
            // flag 1 and DBNull, like the other nullable dates.
            if ((Original_dtmCreationDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[143].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[144].Value = ((System.DateTime)(Original_dtmCreationDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[143].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[144].Value = global::System.DBNull.Value;
            }
            // The single bool at 145 is followed by three reclaim and credit pairs occupying 146
            // to 151.
            this.Adapter.DeleteCommand.Parameters[145].Value = ((bool)(Original_blnPrintAssistantRecord));
            if ((Original_dblSPPReclaim.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[146].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[147].Value = ((double)(Original_dblSPPReclaim.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[146].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[147].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSAPReclaim.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[148].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[149].Value = ((double)(Original_dblSAPReclaim.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[148].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[149].Value = global::System.DBNull.Value;
            }
            if ((Original_dblHolidayPayCredits.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[150].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[151].Value = ((double)(Original_dblHolidayPayCredits.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[150].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[151].Value = global::System.DBNull.Value;
            }
            // The single bool in slot 152 sits between the pair ending at 151 and the pair
            // starting at 153.
            this.Adapter.DeleteCommand.Parameters[152].Value = ((bool)(Original_blnReportsIgnore));
            if ((Original_dblCFHolsTaken.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[153].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[154].Value = ((double)(Original_dblCFHolsTaken.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[153].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[154].Value = global::System.DBNull.Value;
            }
            if ((Original_dblHolAllowance.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[155].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[156].Value = ((double)(Original_dblHolAllowance.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[155].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            // The bool in slot 157 separates the Original_dblHolAllowance pair, 155/156, from the
            // Original_dblCFTotalFreePayTD pair, 158/159.
            this.Adapter.DeleteCommand.Parameters[157].Value = ((bool)(Original_blnHolidayHours));
            if ((Original_dblCFTotalFreePayTD.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[158].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[159].Value = ((double)(Original_dblCFTotalFreePayTD.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[158].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[159].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFTotalTaxablePayTD.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[160].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[161].Value = ((double)(Original_dblCFTotalTaxablePayTD.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[160].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[161].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFTaxGrs.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[162].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[163].Value = ((double)(Original_dblBFTaxGrs.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[162].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[163].Value = global::System.DBNull.Value;
            }
            // Original_lngNIRecalcFromPeriod at 164/165 is the last pair before a block of six
            // single-slot bools.
            if ((Original_lngNIRecalcFromPeriod.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[164].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[165].Value = ((int)(Original_lngNIRecalcFromPeriod.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[164].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[165].Value = global::System.DBNull.Value;
            }
            // Six consecutive bools fill slots 166 to 171, one slot each. That is why the next
            // pair starts at 172.
            this.Adapter.DeleteCommand.Parameters[166].Value = ((bool)(Original_blnPayslipPrinted));
            this.Adapter.DeleteCommand.Parameters[167].Value = ((bool)(Original_blnP11NIPrinted));
            this.Adapter.DeleteCommand.Parameters[168].Value = ((bool)(Original_blnP11TaxPrinted));
            this.Adapter.DeleteCommand.Parameters[169].Value = ((bool)(Original_blnP11ComboPrinted));
            this.Adapter.DeleteCommand.Parameters[170].Value = ((bool)(Original_blnP45Printed));
            this.Adapter.DeleteCommand.Parameters[171].Value = ((bool)(Original_blnFinalPayment));
            // The payslip message pair 172/173 follows the string rule: a null reference gives
            // flag 1 and DBNull, and any other string is bound as given.
            if ((Original_strPayslipMessage == null)) {
                this.Adapter.DeleteCommand.Parameters[172].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[173].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[172].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[173].Value = ((string)(Original_strPayslipMessage));
            }
            // The cheque number is an int pair at 174/175. Zero is a present value with flag 0,
            // distinct from null, which gives flag 1.
            if ((Original_lngChequeNumber.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[174].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[175].Value = ((int)(Original_lngChequeNumber.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[174].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[175].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFGrossPay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[176].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[177].Value = ((double)(Original_dblBFGrossPay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[176].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[177].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFGrossPay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[178].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[179].Value = ((double)(Original_dblCFGrossPay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[178].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[179].Value = global::System.DBNull.Value;
            }
            // Six nullable doubles follow at 180 to 191. They are bound in this argument order,
            // which the command's parameter order has to mirror.
            if ((Original_dblOSPP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[180].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[181].Value = ((double)(Original_dblOSPP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[180].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[181].Value = global::System.DBNull.Value;
            }
            if ((Original_dblASPP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[182].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[183].Value = ((double)(Original_dblASPP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[182].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[183].Value = global::System.DBNull.Value;
            }
            if ((Original_dblOSPPReclaim.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[184].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[185].Value = ((double)(Original_dblOSPPReclaim.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[184].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[185].Value = global::System.DBNull.Value;
            }
            if ((Original_dblASPPReclaim.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[186].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[187].Value = ((double)(Original_dblASPPReclaim.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[186].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[187].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFOSPP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[188].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[189].Value = ((double)(Original_dblBFOSPP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[188].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[189].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFASPP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[190].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[191].Value = ((double)(Original_dblBFASPP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[190].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[191].Value = global::System.DBNull.Value;
            }
            // Slot 192 is a bool and slot 193 an int. Both are non-nullable, so each takes one
            // slot with no flag.
            this.Adapter.DeleteCommand.Parameters[192].Value = ((bool)(Original_blnDirectorsNIApplied));
            this.Adapter.DeleteCommand.Parameters[193].Value = ((int)(Original_lngFKRTILog));
            // Original_strBACSReference is the only string that is not allowed to be null. Instead
            // of a flag pair, a null argument raises ArgumentNullException.
            if ((Original_strBACSReference == null)) {
                // The exception is raised after slots 0 to 193 have been written but before any
                // connection is opened. The command's earlier slots keep those values until the
                // next call overwrites them.
                throw new global::System.ArgumentNullException("Original_strBACSReference");
            }
            else {
                // This column uses a single slot, 194, with no flag. The pairs that follow
                // therefore start at 195 rather than 196.
                this.Adapter.DeleteCommand.Parameters[194].Value = ((string)(Original_strBACSReference));
            }
            // Pairs resume at 195/196. Worked example: Original_dblQEPRP = 0.0 sets 195 to 0 and
            // 196 to 0.0, while null sets 195 to 1 and 196 to DBNull.
            if ((Original_dblQEPRP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[195].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[196].Value = ((double)(Original_dblQEPRP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[195].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[196].Value = global::System.DBNull.Value;
            }
            if ((Original_dblDedTaxNIC.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[197].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[198].Value = ((double)(Original_dblDedTaxNIC.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[197].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[198].Value = global::System.DBNull.Value;
            }
            if ((Original_dblDedNoTaxNIC.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[199].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[200].Value = ((double)(Original_dblDedNoTaxNIC.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[199].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[200].Value = global::System.DBNull.Value;
            }
            if ((Original_dblDedTaxNoNIC.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[201].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[202].Value = ((double)(Original_dblDedTaxNoNIC.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[201].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[202].Value = global::System.DBNull.Value;
            }
            if ((Original_dblDedNoTaxNoNIC.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[203].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[204].Value = ((double)(Original_dblDedNoTaxNoNIC.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[203].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[204].Value = global::System.DBNull.Value;
            }
            // The pair at 205/206 is followed by a plain bool at 207. That moves the next pair to
            // 208/209.
            if ((Original_dblUKlessForiegnTaxDeduction.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[205].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[206].Value = ((double)(Original_dblUKlessForiegnTaxDeduction.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[205].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[206].Value = global::System.DBNull.Value;
            }
            // A single bool fills slot 207 with no null case.
            this.Adapter.DeleteCommand.Parameters[207].Value = ((bool)(Original_blnForiegnTaxDeduction));
            if ((Original_dblBFUKlessForiegnTaxDeduction.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[208].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[209].Value = ((double)(Original_dblBFUKlessForiegnTaxDeduction.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[208].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[209].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFForeignTax.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[210].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[211].Value = ((double)(Original_dblBFForeignTax.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[210].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[211].Value = global::System.DBNull.Value;
            }
            // Original_dblQualifyingEarnings at 212/213 is the last pair before a run of fourteen
            // single-slot, non-nullable columns.
            if ((Original_dblQualifyingEarnings.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[212].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[213].Value = ((double)(Original_dblQualifyingEarnings.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[212].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[213].Value = global::System.DBNull.Value;
            }
            // Slots 214 to 227 take ints, doubles, bools and DateTimes. None is nullable, so none
            // has a flag and the caller must always supply a concrete value.
            this.Adapter.DeleteCommand.Parameters[214].Value = ((int)(Original_lngLateSubmissionReason));
            this.Adapter.DeleteCommand.Parameters[215].Value = ((int)(Original_lngAEContZeroReason));
            this.Adapter.DeleteCommand.Parameters[216].Value = ((double)(Original_dblErNICSaving));
            this.Adapter.DeleteCommand.Parameters[217].Value = ((double)(Original_dblErNICReinvestment));
            this.Adapter.DeleteCommand.Parameters[218].Value = ((bool)(Original_blnStarterInPeriod));
            this.Adapter.DeleteCommand.Parameters[219].Value = ((bool)(Original_blnLeaverInPeriod));
            // These DateTime arguments cannot be null. A caller passing default(DateTime) sends
            // that date itself, not DBNull.
            this.Adapter.DeleteCommand.Parameters[220].Value = ((System.DateTime)(Original_dtmPRPStartDate));
            this.Adapter.DeleteCommand.Parameters[221].Value = ((System.DateTime)(Original_dtmPRPEndDate));
            this.Adapter.DeleteCommand.Parameters[222].Value = ((double)(Original_dblSharedPL));
            this.Adapter.DeleteCommand.Parameters[223].Value = ((double)(Original_dblBFSharedPL));
            this.Adapter.DeleteCommand.Parameters[224].Value = ((double)(Original_dblSharedPLReclaim));
            // Slot 225 takes a plain int. Whatever number the caller passes is bound unchanged,
            // with no range check in this method.
            this.Adapter.DeleteCommand.Parameters[225].Value = ((int)(Original_lngEnmPortalRowStatus));
            this.Adapter.DeleteCommand.Parameters[226].Value = ((System.DateTime)(Original_dtmDatePayslipEmailed));
            this.Adapter.DeleteCommand.Parameters[227].Value = ((System.DateTime)(Original_dtmUpdateContributionSubmissionsSent));
            // The last two nullable ints take 228/229 and 230/231, using the same flag-then-value
            // layout as every earlier pair.
            if ((Original_lngenmPRPDefinition.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[228].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[229].Value = ((int)(Original_lngenmPRPDefinition.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[228].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[229].Value = global::System.DBNull.Value;
            }
            // Slot 231 is the highest index written, so the delete command must hold at least 232
            // parameters. A shorter collection makes the indexer throw here.
            if ((Original_lngenmStudentLoanPlanType_1718.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[230].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[231].Value = ((int)(Original_lngenmStudentLoanPlanType_1718.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[230].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[231].Value = global::System.DBNull.Value;
            }
            // The state is captured before any opening, so the finally block can tell whether this
            // method opened the connection.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            // ConnectionState is a flags enum, so the Open bit is masked out. A connection whose
            // state combines Open with another flag still counts as open and is not reopened.
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // The connection is opened only when the Open bit was clear. The recorded previous
                // state then decides whether it is closed afterwards.
                this.Adapter.DeleteCommand.Connection.Open();
            }
            // returnValue is declared outside the try so that it can be returned after the finally
            // block has run.
            int returnValue;
            try {
                // The command runs directly rather than through the adapter's Update. No row state
                // is examined and no concurrency exception is raised for a zero count. Any
                // provider exception still passes through the finally block.
                returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only if it was Closed on entry, whether or not the
                // command succeeded. A connection the caller had already opened is left open for
                // the caller to manage.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.DeleteCommand.Connection.Close();
                }
            }
            // The affected-row count from ExecuteNonQuery is returned unchanged, so a zero count
            // reaches the caller as a plain return value.
            return returnValue;
        }
    }
}
