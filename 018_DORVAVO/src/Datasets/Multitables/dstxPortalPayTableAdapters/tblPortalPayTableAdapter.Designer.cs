namespace DORVAVO.Datasets.Multitables.dstxPortalPayTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblPortalPayTableAdapter : global::System.ComponentModel.Component {
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(int lngPKPay, int lngWFKEmployee, int lngFKEmployee, int lngFKDivision, int lngFKDepartment, int lngFKLocation, int lngFKLUTaxYear, int lngFKLUPayFrequency, int lngFKLUNICode, int lngFKLUPaymentMethod, bool blnQPayMode, global::System.Nullable<int> lngTaxWM, global::System.Nullable<int> lngPayWM, global::System.Nullable<global::System.DateTime> dtmPayDate, string strTaxCode, bool blnCumulativeTaxBasis, bool blnDirector, global::System.Nullable<global::System.DateTime> dtmDirectorDate, global::System.Nullable<double> dblBFNIEarnings, global::System.Nullable<double> dblBFNIGrs, global::System.Nullable<double> dblBFSSP, global::System.Nullable<double> dblBFSMP, global::System.Nullable<double> dblBFSPP, global::System.Nullable<double> dblBFSAP, global::System.Nullable<double> dblBFSLoan, global::System.Nullable<double> dblBFWFTC, global::System.Nullable<double> dblP45GP, global::System.Nullable<double> dblP45Tax, global::System.Nullable<double> dblBFGP, global::System.Nullable<double> dblBFTax, global::System.Nullable<double> dblBFKTax, global::System.Nullable<double> dblBFRound, global::System.Nullable<double> dblBFHolsTaken, global::System.Nullable<double> dblBasicHrs, global::System.Nullable<double> dblBasicRate, global::System.Nullable<double> dblBasicPay, global::System.Nullable<double> dblProRataDaysWorked, global::System.Nullable<double> dblProRataDaysInPeriod, global::System.Nullable<int> lngSSPDays, global::System.Nullable<double> dblSSPAmount, global::System.Nullable<int> lngSSPStdDays, global::System.Nullable<int> lngSSPBasicAdj, global::System.Nullable<double> dblSSP, global::System.Nullable<double> dblSMP, global::System.Nullable<double> dblSPP, global::System.Nullable<double> dblSAP, global::System.Nullable<double> dblSMPReclaim, global::System.Nullable<double> dblHolDays, bool blnCalculateStudentLoan, global::System.Nullable<double> dblSLoanDedn, global::System.Nullable<double> dblNICars, global::System.Nullable<double> dblTaxGrs, global::System.Nullable<double> dblNIEE, global::System.Nullable<double> dblNIER, global::System.Nullable<double> dblNITotal, global::System.Nullable<double> dblNIEeRebate, global::System.Nullable<double> dblNIErRebate, global::System.Nullable<double> dblTax, global::System.Nullable<double> dblNIEeRefund, global::System.Nullable<double> dblNIErRefund, string strNIRefundNICode, global::System.Nullable<double> dblNetPay, global::System.Nullable<double> dblPayForPeriod, global::System.Nullable<double> dblPayCF, global::System.Nullable<int> lngCFPeriods, global::System.Nullable<double> dblKTaxUnpaid, global::System.Nullable<double> dblGrossPay, global::System.Nullable<double> dblTaxCredits, global::System.Nullable<double> dblPensionablePay, global::System.Nullable<double> dblPensionDeductions, global::System.Nullable<double> dblOtherDeductions, global::System.Nullable<double> dblCFRound, global::System.Nullable<int> lngNoWksPay, bool blnGrossToNet, bool blnExactNICMethod, global::System.Nullable<int> lngPayStatus, global::System.Nullable<int> lngFKPayBackProcessFirst, global::System.Nullable<int> lngFKPayBackProcessPrevious, global::System.Nullable<int> lngFKPayBackProcessNext, global::System.Nullable<global::System.DateTime> dtmCreationDate, bool blnPrintAssistantRecord, global::System.Nullable<double> dblSPPReclaim, global::System.Nullable<double> dblSAPReclaim, global::System.Nullable<double> dblHolidayPayCredits, bool blnReportsIgnore, global::System.Nullable<double> dblCFHolsTaken, global::System.Nullable<double> dblHolAllowance, bool blnHolidayHours, global::System.Nullable<double> dblCFTotalFreePayTD, global::System.Nullable<double> dblCFTotalTaxablePayTD, global::System.Nullable<double> dblBFTaxGrs, global::System.Nullable<int> lngNIRecalcFromPeriod, bool blnPayslipPrinted, bool blnP11NIPrinted, bool blnP11TaxPrinted, bool blnP11ComboPrinted, bool blnP45Printed, bool blnFinalPayment, string strPayslipMessage, global::System.Nullable<int> lngChequeNumber, global::System.Nullable<double> dblBFGrossPay, global::System.Nullable<double> dblCFGrossPay, global::System.Nullable<double> dblOSPP, global::System.Nullable<double> dblASPP, global::System.Nullable<double> dblOSPPReclaim, global::System.Nullable<double> dblASPPReclaim, global::System.Nullable<double> dblBFOSPP, global::System.Nullable<double> dblBFASPP, bool blnDirectorsNIApplied, int lngFKRTILog, string strBACSReference, global::System.Nullable<double> dblQEPRP, global::System.Nullable<double> dblDedTaxNIC, global::System.Nullable<double> dblDedNoTaxNIC, global::System.Nullable<double> dblDedTaxNoNIC, global::System.Nullable<double> dblDedNoTaxNoNIC, global::System.Nullable<double> dblUKlessForiegnTaxDeduction, bool blnForiegnTaxDeduction, global::System.Nullable<double> dblBFUKlessForiegnTaxDeduction, global::System.Nullable<double> dblBFForeignTax, global::System.Nullable<double> dblQualifyingEarnings, int lngLateSubmissionReason, int lngAEContZeroReason, double dblErNICSaving, double dblErNICReinvestment, bool blnStarterInPeriod, bool blnLeaverInPeriod, System.DateTime dtmPRPStartDate, System.DateTime dtmPRPEndDate, double dblSharedPL, double dblBFSharedPL, double dblSharedPLReclaim, int lngEnmPortalRowStatus, System.DateTime dtmDatePayslipEmailed, System.DateTime dtmUpdateContributionSubmissionsSent, global::System.Nullable<int> lngenmPRPDefinition, global::System.Nullable<int> lngenmStudentLoanPlanType_1718) {
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[0].Value = ((int)(lngPKPay));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[1].Value = ((int)(lngWFKEmployee));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[2].Value = ((int)(lngFKEmployee));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[3].Value = ((int)(lngFKDivision));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[4].Value = ((int)(lngFKDepartment));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[5].Value = ((int)(lngFKLocation));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[6].Value = ((int)(lngFKLUTaxYear));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[7].Value = ((int)(lngFKLUPayFrequency));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[8].Value = ((int)(lngFKLUNICode));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[9].Value = ((int)(lngFKLUPaymentMethod));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[10].Value = ((bool)(blnQPayMode));
            if ((lngTaxWM.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[11].Value = ((int)(lngTaxWM.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((lngPayWM.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[12].Value = ((int)(lngPayWM.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((dtmPayDate.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[13].Value = ((System.DateTime)(dtmPayDate.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((strTaxCode == null)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[14].Value = global::System.DBNull.Value;
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[14].Value = ((string)(strTaxCode));
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[15].Value = ((bool)(blnCumulativeTaxBasis));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[16].Value = ((bool)(blnDirector));
            if ((dtmDirectorDate.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[17].Value = ((System.DateTime)(dtmDirectorDate.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIEarnings.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[18].Value = ((double)(dblBFNIEarnings.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIGrs.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[19].Value = ((double)(dblBFNIGrs.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblBFSSP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[20].Value = ((double)(dblBFSSP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((dblBFSMP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[21].Value = ((double)(dblBFSMP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblBFSPP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[22].Value = ((double)(dblBFSPP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblBFSAP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[23].Value = ((double)(dblBFSAP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblBFSLoan.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[24].Value = ((double)(dblBFSLoan.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblBFWFTC.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[25].Value = ((double)(dblBFWFTC.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dblP45GP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[26].Value = ((double)(dblP45GP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblP45Tax.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[27].Value = ((double)(dblP45Tax.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dblBFGP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[28].Value = ((double)(dblBFGP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((dblBFTax.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[29].Value = ((double)(dblBFTax.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((dblBFKTax.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[30].Value = ((double)(dblBFKTax.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((dblBFRound.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[31].Value = ((double)(dblBFRound.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((dblBFHolsTaken.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[32].Value = ((double)(dblBFHolsTaken.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((dblBasicHrs.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[33].Value = ((double)(dblBasicHrs.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((dblBasicRate.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[34].Value = ((double)(dblBasicRate.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblBasicPay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[35].Value = ((double)(dblBasicPay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((dblProRataDaysWorked.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[36].Value = ((double)(dblProRataDaysWorked.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((dblProRataDaysInPeriod.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[37].Value = ((double)(dblProRataDaysInPeriod.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((lngSSPDays.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[38].Value = ((int)(lngSSPDays.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblSSPAmount.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[39].Value = ((double)(dblSSPAmount.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((lngSSPStdDays.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[40].Value = ((int)(lngSSPStdDays.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((lngSSPBasicAdj.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[41].Value = ((int)(lngSSPBasicAdj.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblSSP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[42].Value = ((double)(dblSSP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblSMP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[43].Value = ((double)(dblSMP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((dblSPP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[44].Value = ((double)(dblSPP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dblSAP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[45].Value = ((double)(dblSAP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((dblSMPReclaim.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[46].Value = ((double)(dblSMPReclaim.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[46].Value = global::System.DBNull.Value;
            }
            if ((dblHolDays.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[47].Value = ((double)(dblHolDays.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[47].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[48].Value = ((bool)(blnCalculateStudentLoan));
            if ((dblSLoanDedn.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[49].Value = ((double)(dblSLoanDedn.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dblNICars.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[50].Value = ((double)(dblNICars.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblTaxGrs.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[51].Value = ((double)(dblTaxGrs.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblNIEE.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[52].Value = ((double)(dblNIEE.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((dblNIER.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[53].Value = ((double)(dblNIER.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblNITotal.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[54].Value = ((double)(dblNITotal.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblNIEeRebate.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[55].Value = ((double)(dblNIEeRebate.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRebate.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[56].Value = ((double)(dblNIErRebate.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[56].Value = global::System.DBNull.Value;
            }
            if ((dblTax.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[57].Value = ((double)(dblTax.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[57].Value = global::System.DBNull.Value;
            }
            if ((dblNIEeRefund.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[58].Value = ((double)(dblNIEeRefund.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRefund.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[59].Value = ((double)(dblNIErRefund.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[59].Value = global::System.DBNull.Value;
            }
            if ((strNIRefundNICode == null)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[60].Value = global::System.DBNull.Value;
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[60].Value = ((string)(strNIRefundNICode));
            }
            if ((dblNetPay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[61].Value = ((double)(dblNetPay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dblPayForPeriod.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[62].Value = ((double)(dblPayForPeriod.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((dblPayCF.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[63].Value = ((double)(dblPayCF.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[63].Value = global::System.DBNull.Value;
            }
            if ((lngCFPeriods.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[64].Value = ((int)(lngCFPeriods.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((dblKTaxUnpaid.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[65].Value = ((double)(dblKTaxUnpaid.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((dblGrossPay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[66].Value = ((double)(dblGrossPay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[66].Value = global::System.DBNull.Value;
            }
            if ((dblTaxCredits.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[67].Value = ((double)(dblTaxCredits.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((dblPensionablePay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[68].Value = ((double)(dblPensionablePay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[68].Value = global::System.DBNull.Value;
            }
            if ((dblPensionDeductions.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[69].Value = ((double)(dblPensionDeductions.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((dblOtherDeductions.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[70].Value = ((double)(dblOtherDeductions.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[70].Value = global::System.DBNull.Value;
            }
            if ((dblCFRound.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[71].Value = ((double)(dblCFRound.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[71].Value = global::System.DBNull.Value;
            }
            if ((lngNoWksPay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[72].Value = ((int)(lngNoWksPay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[72].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[73].Value = ((bool)(blnGrossToNet));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[74].Value = ((bool)(blnExactNICMethod));
            if ((lngPayStatus.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[75].Value = ((int)(lngPayStatus.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[75].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayBackProcessFirst.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[76].Value = ((int)(lngFKPayBackProcessFirst.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[76].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayBackProcessPrevious.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[77].Value = ((int)(lngFKPayBackProcessPrevious.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[77].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayBackProcessNext.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[78].Value = ((int)(lngFKPayBackProcessNext.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[78].Value = global::System.DBNull.Value;
            }
            if ((dtmCreationDate.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[79].Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[79].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[80].Value = ((bool)(blnPrintAssistantRecord));
            if ((dblSPPReclaim.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[81].Value = ((double)(dblSPPReclaim.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[81].Value = global::System.DBNull.Value;
            }
            if ((dblSAPReclaim.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[82].Value = ((double)(dblSAPReclaim.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((dblHolidayPayCredits.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[83].Value = ((double)(dblHolidayPayCredits.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[83].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[84].Value = ((bool)(blnReportsIgnore));
            if ((dblCFHolsTaken.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[85].Value = ((double)(dblCFHolsTaken.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[85].Value = global::System.DBNull.Value;
            }
            if ((dblHolAllowance.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[86].Value = ((double)(dblHolAllowance.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[86].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[87].Value = ((bool)(blnHolidayHours));
            if ((dblCFTotalFreePayTD.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[88].Value = ((double)(dblCFTotalFreePayTD.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[88].Value = global::System.DBNull.Value;
            }
            if ((dblCFTotalTaxablePayTD.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[89].Value = ((double)(dblCFTotalTaxablePayTD.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[89].Value = global::System.DBNull.Value;
            }
            if ((dblBFTaxGrs.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[90].Value = ((double)(dblBFTaxGrs.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[90].Value = global::System.DBNull.Value;
            }
            if ((lngNIRecalcFromPeriod.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[91].Value = ((int)(lngNIRecalcFromPeriod.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[91].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[92].Value = ((bool)(blnPayslipPrinted));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[93].Value = ((bool)(blnP11NIPrinted));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[94].Value = ((bool)(blnP11TaxPrinted));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[95].Value = ((bool)(blnP11ComboPrinted));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[96].Value = ((bool)(blnP45Printed));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[97].Value = ((bool)(blnFinalPayment));
            if ((strPayslipMessage == null)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[98].Value = global::System.DBNull.Value;
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[98].Value = ((string)(strPayslipMessage));
            }
            if ((lngChequeNumber.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[99].Value = ((int)(lngChequeNumber.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[99].Value = global::System.DBNull.Value;
            }
            if ((dblBFGrossPay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[100].Value = ((double)(dblBFGrossPay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[100].Value = global::System.DBNull.Value;
            }
            if ((dblCFGrossPay.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[101].Value = ((double)(dblCFGrossPay.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[101].Value = global::System.DBNull.Value;
            }
            if ((dblOSPP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[102].Value = ((double)(dblOSPP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[102].Value = global::System.DBNull.Value;
            }
            if ((dblASPP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[103].Value = ((double)(dblASPP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[103].Value = global::System.DBNull.Value;
            }
            if ((dblOSPPReclaim.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[104].Value = ((double)(dblOSPPReclaim.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[104].Value = global::System.DBNull.Value;
            }
            if ((dblASPPReclaim.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[105].Value = ((double)(dblASPPReclaim.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[105].Value = global::System.DBNull.Value;
            }
            if ((dblBFOSPP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[106].Value = ((double)(dblBFOSPP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[106].Value = global::System.DBNull.Value;
            }
            if ((dblBFASPP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[107].Value = ((double)(dblBFASPP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[107].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[108].Value = ((bool)(blnDirectorsNIApplied));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[109].Value = ((int)(lngFKRTILog));
            if ((strBACSReference == null)) {
                throw new global::System.ArgumentNullException("strBACSReference");
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[110].Value = ((string)(strBACSReference));
            }
            if ((dblQEPRP.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[111].Value = ((double)(dblQEPRP.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[111].Value = global::System.DBNull.Value;
            }
            if ((dblDedTaxNIC.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[112].Value = ((double)(dblDedTaxNIC.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[112].Value = global::System.DBNull.Value;
            }
            if ((dblDedNoTaxNIC.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[113].Value = ((double)(dblDedNoTaxNIC.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[113].Value = global::System.DBNull.Value;
            }
            if ((dblDedTaxNoNIC.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[114].Value = ((double)(dblDedTaxNoNIC.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[114].Value = global::System.DBNull.Value;
            }
            if ((dblDedNoTaxNoNIC.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[115].Value = ((double)(dblDedNoTaxNoNIC.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[115].Value = global::System.DBNull.Value;
            }
            if ((dblUKlessForiegnTaxDeduction.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[116].Value = ((double)(dblUKlessForiegnTaxDeduction.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[116].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[117].Value = ((bool)(blnForiegnTaxDeduction));
            if ((dblBFUKlessForiegnTaxDeduction.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[118].Value = ((double)(dblBFUKlessForiegnTaxDeduction.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[118].Value = global::System.DBNull.Value;
            }
            if ((dblBFForeignTax.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[119].Value = ((double)(dblBFForeignTax.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[119].Value = global::System.DBNull.Value;
            }
            if ((dblQualifyingEarnings.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[120].Value = ((double)(dblQualifyingEarnings.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[120].Value = global::System.DBNull.Value;
            }
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[121].Value = ((int)(lngLateSubmissionReason));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[122].Value = ((int)(lngAEContZeroReason));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[123].Value = ((double)(dblErNICSaving));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[124].Value = ((double)(dblErNICReinvestment));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[125].Value = ((bool)(blnStarterInPeriod));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[126].Value = ((bool)(blnLeaverInPeriod));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[127].Value = ((System.DateTime)(dtmPRPStartDate));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[128].Value = ((System.DateTime)(dtmPRPEndDate));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[129].Value = ((double)(dblSharedPL));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[130].Value = ((double)(dblBFSharedPL));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[131].Value = ((double)(dblSharedPLReclaim));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[132].Value = ((int)(lngEnmPortalRowStatus));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[133].Value = ((System.DateTime)(dtmDatePayslipEmailed));
            ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[134].Value = ((System.DateTime)(dtmUpdateContributionSubmissionsSent));
            if ((lngenmPRPDefinition.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[135].Value = ((int)(lngenmPRPDefinition.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[135].Value = global::System.DBNull.Value;
            }
            if ((lngenmStudentLoanPlanType_1718.HasValue == true)) {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[136].Value = ((int)(lngenmStudentLoanPlanType_1718.Value));
            }
            else {
                ((System.Data.IDbCommand)(this.Adapter.InsertCommand)).Parameters[136].Value = global::System.DBNull.Value;
            }
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
