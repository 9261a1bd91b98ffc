namespace DORVAVO.Datasets.Standard.dstDefaultCompanyTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    [global::System.ComponentModel.ToolboxItem(true)]
    public partial class tblDefaultCompanyTableAdapter : global::System.ComponentModel.Component {
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public virtual int Update(global::System.Nullable<int> lngFKBankAccount, global::System.Nullable<int> lngFKLUPayFrequency, global::System.Nullable<int> lngFKLUBACSFileFormat, global::System.Nullable<int> lngFKLUCHAPSFileFormat, global::System.Nullable<int> lngFKContact, global::System.Nullable<int> lngFKPayslipReport, string strTaxDistrict, string strAccountOffice, bool blnShowBACSHeader, global::System.Nullable<int> lngNICMethod, bool blnSERelief, global::System.Nullable<int> lngSchemeType, bool blnDisplayForenames, global::System.Nullable<int> lngStaffNoLength, global::System.Nullable<int> lngCalculationType, global::System.Nullable<double> dblRounding, bool blnPayifNoHours, bool blnSinglePayslipPerPage, bool blnForenamesOnPayslip, bool blnShowPayMethod, bool blnPrintZeroNetPay, bool blnPrintSecurityPayslipBoxes, bool blnPrintSalutation, bool blnSuppressTitles, bool blnShowHolidayPay, bool blnShowHolidayCredits, bool blnShowEmployersPension, bool blnPageThrowSections, bool blnSupressSupercededP11, bool blnSuppressTitleShading, bool blnShowEeCostIRRem, bool blnShowAddressOnPayrollLabels, bool blnCalcAuditNINetRebate, string strGLCode, global::System.Nullable<int> lngGLCodeCompanyLength, global::System.Nullable<int> lngGLCodeDivisionLength, global::System.Nullable<int> lngGLCodeDepartmentLength, global::System.Nullable<int> lngGLCodeLocationLength, global::System.Nullable<int> lngGLCodeEventLength, global::System.Nullable<int> lngGLCodeCompanyPosition, global::System.Nullable<int> lngGLCodeDivisionPosition, global::System.Nullable<int> lngGLCodeDepartmentPosition, global::System.Nullable<int> lngGLCodeLocationPosition, global::System.Nullable<int> lngGLCodeEventPosition, global::System.Nullable<global::System.DateTime> dtmFirstWeeklyPayslipDate, global::System.Nullable<global::System.DateTime> dtmFirstWeeklyPayPeriodEndDate, global::System.Nullable<global::System.DateTime> dtmFirstTwoWeeklyPayslipDate, global::System.Nullable<global::System.DateTime> dtmFirstTwoWeeklyPayPeriodEndDate, global::System.Nullable<global::System.DateTime> dtmFirstFourWeeklyPayslipDate, global::System.Nullable<global::System.DateTime> dtmFirstFourWeeklyPayPeriodEndDate, global::System.Nullable<global::System.DateTime> dtmFirstMonthlyPayslipDate, global::System.Nullable<global::System.DateTime> dtmFirstMonthlyPayPeriodEndDate, global::System.Nullable<int> lngFKTaxDistrict, string strCompanyGLCode, global::System.Nullable<int> lngDateOfEachMonth, global::System.Nullable<int> lngWeekNumberOfMonth, global::System.Nullable<int> lngDayOfWeek, bool blnCHAPSAdviceIndicator, bool blnYTDIRRem, bool blnWindowedOHPZ1, bool blnBACSListDates, bool blnShowERNI, global::System.Nullable<int> lngBasicPayAdjustment, bool blnThreePartP45Stat, bool blnExcludeOnHold, bool blnDEOFormat, bool blnEmailPayslipToEmp, global::System.Nullable<bool> blnSalaried, bool blnIrregularPayment, string strNormalHoursWorked, bool blnHolidayHours, double dblHolsAllowance, int lngFKLUPaymentMethod, double dblPayRate, double dblStdHours, int lngFKLUPensionSchemeType, bool blnFreeOfTaxPayments, bool blnExpensesorBenefits, bool blnEmpOutOfUK, bool blnEmpPaidtoThirdParty, bool blnServicePayments, bool blnP11DDue, int lngFKLUNICode, bool blnHMRCPaymentQuarterly, string strQuarterlyRptTextPayDirect, string strQuarterlyRptTextNotPD, bool blnPayDirect, int lngWeeklyPostponement, int lngTwoWeeklyPostponement, int lngFourWeeklyPostponement, int lngMonthlyPostponement, int lngAnnualTaxMonth, int lngHMRCPayment, bool blnOnePageCalcAuditReport, int lngFKSection, int lngEffectiveDateOption, string strEmailSubject, string strEmailMessage, string strCompanyEmailSubject, string strCompanyEmailMessage, string strAutoEnrolmentLetter, string strAutoEnrolmentInsert, string strNonEnrolmentLetter, string strPostponementLetter, int lngenmMonthlyPayslipDateSetting, int Original_lngPKDefaultCompany, global::System.Nullable<int> Original_lngFKBankAccount, global::System.Nullable<int> Original_lngFKLUPayFrequency, global::System.Nullable<int> Original_lngFKLUBACSFileFormat, global::System.Nullable<int> Original_lngFKLUCHAPSFileFormat, global::System.Nullable<int> Original_lngFKContact, global::System.Nullable<int> Original_lngFKPayslipReport, string Original_strTaxDistrict, string Original_strAccountOffice, bool Original_blnShowBACSHeader, global::System.Nullable<int> Original_lngNICMethod, bool Original_blnSERelief, global::System.Nullable<int> Original_lngSchemeType, bool Original_blnDisplayForenames, global::System.Nullable<int> Original_lngStaffNoLength, global::System.Nullable<int> Original_lngCalculationType, global::System.Nullable<double> Original_dblRounding, bool Original_blnPayifNoHours, bool Original_blnSinglePayslipPerPage, bool Original_blnForenamesOnPayslip, bool Original_blnShowPayMethod, bool Original_blnPrintZeroNetPay, bool Original_blnPrintSecurityPayslipBoxes, bool Original_blnPrintSalutation, bool Original_blnSuppressTitles, bool Original_blnShowHolidayPay, bool Original_blnShowHolidayCredits, bool Original_blnShowEmployersPension, bool Original_blnPageThrowSections, bool Original_blnSupressSupercededP11, bool Original_blnSuppressTitleShading, bool Original_blnShowEeCostIRRem, bool Original_blnShowAddressOnPayrollLabels, bool Original_blnCalcAuditNINetRebate, string Original_strGLCode, global::System.Nullable<int> Original_lngGLCodeCompanyLength, global::System.Nullable<int> Original_lngGLCodeDivisionLength, global::System.Nullable<int> Original_lngGLCodeDepartmentLength, global::System.Nullable<int> Original_lngGLCodeLocationLength, global::System.Nullable<int> Original_lngGLCodeEventLength, global::System.Nullable<int> Original_lngGLCodeCompanyPosition, global::System.Nullable<int> Original_lngGLCodeDivisionPosition, global::System.Nullable<int> Original_lngGLCodeDepartmentPosition, global::System.Nullable<int> Original_lngGLCodeLocationPosition, global::System.Nullable<int> Original_lngGLCodeEventPosition, global::System.Nullable<global::System.DateTime> Original_dtmFirstWeeklyPayslipDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstWeeklyPayPeriodEndDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstTwoWeeklyPayslipDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstTwoWeeklyPayPeriodEndDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstFourWeeklyPayslipDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstFourWeeklyPayPeriodEndDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstMonthlyPayslipDate, global::System.Nullable<global::System.DateTime> Original_dtmFirstMonthlyPayPeriodEndDate, global::System.Nullable<int> Original_lngFKTaxDistrict, string Original_strCompanyGLCode, global::System.Nullable<int> Original_lngDateOfEachMonth, global::System.Nullable<int> Original_lngWeekNumberOfMonth, global::System.Nullable<int> Original_lngDayOfWeek, bool Original_blnCHAPSAdviceIndicator, bool Original_blnYTDIRRem, bool Original_blnWindowedOHPZ1, bool Original_blnBACSListDates, bool Original_blnShowERNI, global::System.Nullable<int> Original_lngBasicPayAdjustment, bool Original_blnThreePartP45Stat, bool Original_blnExcludeOnHold, bool Original_blnDEOFormat, bool Original_blnEmailPayslipToEmp, global::System.Nullable<bool> Original_blnSalaried, bool Original_blnIrregularPayment, string Original_strNormalHoursWorked, bool Original_blnHolidayHours, double Original_dblHolsAllowance, int Original_lngFKLUPaymentMethod, double Original_dblPayRate, double Original_dblStdHours, int Original_lngFKLUPensionSchemeType, bool Original_blnFreeOfTaxPayments, bool Original_blnExpensesorBenefits, bool Original_blnEmpOutOfUK, bool Original_blnEmpPaidtoThirdParty, bool Original_blnServicePayments, bool Original_blnP11DDue, int Original_lngFKLUNICode, bool Original_blnHMRCPaymentQuarterly, bool Original_blnPayDirect, int Original_lngWeeklyPostponement, int Original_lngTwoWeeklyPostponement, int Original_lngFourWeeklyPostponement, int Original_lngMonthlyPostponement, int Original_lngAnnualTaxMonth, int Original_lngHMRCPayment, bool Original_blnOnePageCalcAuditReport, int Original_lngFKSection, int Original_lngEffectiveDateOption, int Original_lngenmMonthlyPayslipDateSetting, int lngPKDefaultCompany) {
            if ((lngFKBankAccount.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKBankAccount.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            if ((lngFKLUPayFrequency.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[1].Value = ((int)(lngFKLUPayFrequency.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngFKLUBACSFileFormat.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((int)(lngFKLUBACSFileFormat.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            if ((lngFKLUCHAPSFileFormat.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((int)(lngFKLUCHAPSFileFormat.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((lngFKContact.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((int)(lngFKContact.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayslipReport.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((int)(lngFKPayslipReport.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((strTaxDistrict == null)) {
                this.Adapter.UpdateCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[6].Value = ((string)(strTaxDistrict));
            }
            if ((strAccountOffice == null)) {
                this.Adapter.UpdateCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[7].Value = ((string)(strAccountOffice));
            }
            this.Adapter.UpdateCommand.Parameters[8].Value = ((bool)(blnShowBACSHeader));
            if ((lngNICMethod.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[9].Value = ((int)(lngNICMethod.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[10].Value = ((bool)(blnSERelief));
            if ((lngSchemeType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((int)(lngSchemeType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[12].Value = ((bool)(blnDisplayForenames));
            if ((lngStaffNoLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[13].Value = ((int)(lngStaffNoLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((lngCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[14].Value = ((int)(lngCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((dblRounding.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[15].Value = ((double)(dblRounding.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[16].Value = ((bool)(blnPayifNoHours));
            this.Adapter.UpdateCommand.Parameters[17].Value = ((bool)(blnSinglePayslipPerPage));
            this.Adapter.UpdateCommand.Parameters[18].Value = ((bool)(blnForenamesOnPayslip));
            this.Adapter.UpdateCommand.Parameters[19].Value = ((bool)(blnShowPayMethod));
            this.Adapter.UpdateCommand.Parameters[20].Value = ((bool)(blnPrintZeroNetPay));
            this.Adapter.UpdateCommand.Parameters[21].Value = ((bool)(blnPrintSecurityPayslipBoxes));
            this.Adapter.UpdateCommand.Parameters[22].Value = ((bool)(blnPrintSalutation));
            this.Adapter.UpdateCommand.Parameters[23].Value = ((bool)(blnSuppressTitles));
            this.Adapter.UpdateCommand.Parameters[24].Value = ((bool)(blnShowHolidayPay));
            this.Adapter.UpdateCommand.Parameters[25].Value = ((bool)(blnShowHolidayCredits));
            this.Adapter.UpdateCommand.Parameters[26].Value = ((bool)(blnShowEmployersPension));
            this.Adapter.UpdateCommand.Parameters[27].Value = ((bool)(blnPageThrowSections));
            this.Adapter.UpdateCommand.Parameters[28].Value = ((bool)(blnSupressSupercededP11));
            this.Adapter.UpdateCommand.Parameters[29].Value = ((bool)(blnSuppressTitleShading));
            this.Adapter.UpdateCommand.Parameters[30].Value = ((bool)(blnShowEeCostIRRem));
            this.Adapter.UpdateCommand.Parameters[31].Value = ((bool)(blnShowAddressOnPayrollLabels));
            this.Adapter.UpdateCommand.Parameters[32].Value = ((bool)(blnCalcAuditNINetRebate));
            if ((strGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((string)(strGLCode));
            }
            if ((lngGLCodeCompanyLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[34].Value = ((int)(lngGLCodeCompanyLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDivisionLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((int)(lngGLCodeDivisionLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDepartmentLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[36].Value = ((int)(lngGLCodeDepartmentLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeLocationLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[37].Value = ((int)(lngGLCodeLocationLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeEventLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[38].Value = ((int)(lngGLCodeEventLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeCompanyPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[39].Value = ((int)(lngGLCodeCompanyPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDivisionPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[40].Value = ((int)(lngGLCodeDivisionPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDepartmentPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[41].Value = ((int)(lngGLCodeDepartmentPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeLocationPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((int)(lngGLCodeLocationPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeEventPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[43].Value = ((int)(lngGLCodeEventPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[44].Value = ((System.DateTime)(dtmFirstWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((System.DateTime)(dtmFirstWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstTwoWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[46].Value = ((System.DateTime)(dtmFirstTwoWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstTwoWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[47].Value = ((System.DateTime)(dtmFirstTwoWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstFourWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[48].Value = ((System.DateTime)(dtmFirstFourWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstFourWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((System.DateTime)(dtmFirstFourWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstMonthlyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[50].Value = ((System.DateTime)(dtmFirstMonthlyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstMonthlyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[51].Value = ((System.DateTime)(dtmFirstMonthlyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((lngFKTaxDistrict.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((int)(lngFKTaxDistrict.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((strCompanyGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[53].Value = ((string)(strCompanyGLCode));
            }
            if ((lngDateOfEachMonth.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((int)(lngDateOfEachMonth.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((lngWeekNumberOfMonth.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[55].Value = ((int)(lngWeekNumberOfMonth.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((lngDayOfWeek.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[56].Value = ((int)(lngDayOfWeek.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[57].Value = ((bool)(blnCHAPSAdviceIndicator));
            this.Adapter.UpdateCommand.Parameters[58].Value = ((bool)(blnYTDIRRem));
            this.Adapter.UpdateCommand.Parameters[59].Value = ((bool)(blnWindowedOHPZ1));
            this.Adapter.UpdateCommand.Parameters[60].Value = ((bool)(blnBACSListDates));
            this.Adapter.UpdateCommand.Parameters[61].Value = ((bool)(blnShowERNI));
            if ((lngBasicPayAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[62].Value = ((int)(lngBasicPayAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[63].Value = ((bool)(blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[64].Value = ((bool)(blnExcludeOnHold));
            this.Adapter.UpdateCommand.Parameters[65].Value = ((bool)(blnDEOFormat));
            this.Adapter.UpdateCommand.Parameters[66].Value = ((bool)(blnEmailPayslipToEmp));
            if ((blnSalaried.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[67].Value = ((bool)(blnSalaried.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[68].Value = ((bool)(blnIrregularPayment));
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((string)(strNormalHoursWorked));
            }
            this.Adapter.UpdateCommand.Parameters[70].Value = ((bool)(blnHolidayHours));
            this.Adapter.UpdateCommand.Parameters[71].Value = ((double)(dblHolsAllowance));
            this.Adapter.UpdateCommand.Parameters[72].Value = ((int)(lngFKLUPaymentMethod));
            this.Adapter.UpdateCommand.Parameters[73].Value = ((double)(dblPayRate));
            this.Adapter.UpdateCommand.Parameters[74].Value = ((double)(dblStdHours));
            this.Adapter.UpdateCommand.Parameters[75].Value = ((int)(lngFKLUPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[76].Value = ((bool)(blnFreeOfTaxPayments));
            this.Adapter.UpdateCommand.Parameters[77].Value = ((bool)(blnExpensesorBenefits));
            this.Adapter.UpdateCommand.Parameters[78].Value = ((bool)(blnEmpOutOfUK));
            this.Adapter.UpdateCommand.Parameters[79].Value = ((bool)(blnEmpPaidtoThirdParty));
            this.Adapter.UpdateCommand.Parameters[80].Value = ((bool)(blnServicePayments));
            this.Adapter.UpdateCommand.Parameters[81].Value = ((bool)(blnP11DDue));
            this.Adapter.UpdateCommand.Parameters[82].Value = ((int)(lngFKLUNICode));
            this.Adapter.UpdateCommand.Parameters[83].Value = ((bool)(blnHMRCPaymentQuarterly));
            if ((strQuarterlyRptTextPayDirect == null)) {
                this.Adapter.UpdateCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[84].Value = ((string)(strQuarterlyRptTextPayDirect));
            }
            if ((strQuarterlyRptTextNotPD == null)) {
                this.Adapter.UpdateCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((string)(strQuarterlyRptTextNotPD));
            }
            this.Adapter.UpdateCommand.Parameters[86].Value = ((bool)(blnPayDirect));
            this.Adapter.UpdateCommand.Parameters[87].Value = ((int)(lngWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[88].Value = ((int)(lngTwoWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[89].Value = ((int)(lngFourWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[90].Value = ((int)(lngMonthlyPostponement));
            this.Adapter.UpdateCommand.Parameters[91].Value = ((int)(lngAnnualTaxMonth));
            this.Adapter.UpdateCommand.Parameters[92].Value = ((int)(lngHMRCPayment));
            this.Adapter.UpdateCommand.Parameters[93].Value = ((bool)(blnOnePageCalcAuditReport));
            this.Adapter.UpdateCommand.Parameters[94].Value = ((int)(lngFKSection));
            this.Adapter.UpdateCommand.Parameters[95].Value = ((int)(lngEffectiveDateOption));
            if ((strEmailSubject == null)) {
                this.Adapter.UpdateCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[96].Value = ((string)(strEmailSubject));
            }
            if ((strEmailMessage == null)) {
                this.Adapter.UpdateCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((string)(strEmailMessage));
            }
            if ((strCompanyEmailSubject == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[98].Value = ((string)(strCompanyEmailSubject));
            }
            if ((strCompanyEmailMessage == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailMessage");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((string)(strCompanyEmailMessage));
            }
            if ((strAutoEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentLetter");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[100].Value = ((string)(strAutoEnrolmentLetter));
            }
            if ((strAutoEnrolmentInsert == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentInsert");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[101].Value = ((string)(strAutoEnrolmentInsert));
            }
            if ((strNonEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strNonEnrolmentLetter");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[102].Value = ((string)(strNonEnrolmentLetter));
            }
            if ((strPostponementLetter == null)) {
                throw new global::System.ArgumentNullException("strPostponementLetter");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[103].Value = ((string)(strPostponementLetter));
            }
            this.Adapter.UpdateCommand.Parameters[104].Value = ((int)(lngenmMonthlyPayslipDateSetting));
            this.Adapter.UpdateCommand.Parameters[105].Value = ((int)(Original_lngPKDefaultCompany));
            if ((Original_lngFKBankAccount.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[106].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[107].Value = ((int)(Original_lngFKBankAccount.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[106].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[107].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKLUPayFrequency.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[108].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[109].Value = ((int)(Original_lngFKLUPayFrequency.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[108].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKLUBACSFileFormat.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[110].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[111].Value = ((int)(Original_lngFKLUBACSFileFormat.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[110].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[111].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKLUCHAPSFileFormat.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[113].Value = ((int)(Original_lngFKLUCHAPSFileFormat.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKContact.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[115].Value = ((int)(Original_lngFKContact.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKPayslipReport.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[117].Value = ((int)(Original_lngFKPayslipReport.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            if ((Original_strTaxDistrict == null)) {
                this.Adapter.UpdateCommand.Parameters[118].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[119].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[118].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[119].Value = ((string)(Original_strTaxDistrict));
            }
            if ((Original_strAccountOffice == null)) {
                this.Adapter.UpdateCommand.Parameters[120].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[121].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[120].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[121].Value = ((string)(Original_strAccountOffice));
            }
            this.Adapter.UpdateCommand.Parameters[122].Value = ((bool)(Original_blnShowBACSHeader));
            if ((Original_lngNICMethod.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[124].Value = ((int)(Original_lngNICMethod.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[125].Value = ((bool)(Original_blnSERelief));
            if ((Original_lngSchemeType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[127].Value = ((int)(Original_lngSchemeType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[128].Value = ((bool)(Original_blnDisplayForenames));
            if ((Original_lngStaffNoLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[130].Value = ((int)(Original_lngStaffNoLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            if ((Original_lngCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[132].Value = ((int)(Original_lngCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRounding.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[134].Value = ((double)(Original_dblRounding.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[135].Value = ((bool)(Original_blnPayifNoHours));
            this.Adapter.UpdateCommand.Parameters[136].Value = ((bool)(Original_blnSinglePayslipPerPage));
            this.Adapter.UpdateCommand.Parameters[137].Value = ((bool)(Original_blnForenamesOnPayslip));
            this.Adapter.UpdateCommand.Parameters[138].Value = ((bool)(Original_blnShowPayMethod));
            this.Adapter.UpdateCommand.Parameters[139].Value = ((bool)(Original_blnPrintZeroNetPay));
            this.Adapter.UpdateCommand.Parameters[140].Value = ((bool)(Original_blnPrintSecurityPayslipBoxes));
            this.Adapter.UpdateCommand.Parameters[141].Value = ((bool)(Original_blnPrintSalutation));
            this.Adapter.UpdateCommand.Parameters[142].Value = ((bool)(Original_blnSuppressTitles));
            this.Adapter.UpdateCommand.Parameters[143].Value = ((bool)(Original_blnShowHolidayPay));
            this.Adapter.UpdateCommand.Parameters[144].Value = ((bool)(Original_blnShowHolidayCredits));
            this.Adapter.UpdateCommand.Parameters[145].Value = ((bool)(Original_blnShowEmployersPension));
            this.Adapter.UpdateCommand.Parameters[146].Value = ((bool)(Original_blnPageThrowSections));
            this.Adapter.UpdateCommand.Parameters[147].Value = ((bool)(Original_blnSupressSupercededP11));
            this.Adapter.UpdateCommand.Parameters[148].Value = ((bool)(Original_blnSuppressTitleShading));
            this.Adapter.UpdateCommand.Parameters[149].Value = ((bool)(Original_blnShowEeCostIRRem));
            this.Adapter.UpdateCommand.Parameters[150].Value = ((bool)(Original_blnShowAddressOnPayrollLabels));
            this.Adapter.UpdateCommand.Parameters[151].Value = ((bool)(Original_blnCalcAuditNINetRebate));
            if ((Original_strGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[153].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[153].Value = ((string)(Original_strGLCode));
            }
            if ((Original_lngGLCodeCompanyLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[154].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[155].Value = ((int)(Original_lngGLCodeCompanyLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[154].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[155].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeDivisionLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[157].Value = ((int)(Original_lngGLCodeDivisionLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[157].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeDepartmentLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[159].Value = ((int)(Original_lngGLCodeDepartmentLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[159].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeLocationLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[161].Value = ((int)(Original_lngGLCodeLocationLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[161].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeEventLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[162].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[163].Value = ((int)(Original_lngGLCodeEventLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[162].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[163].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeCompanyPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[164].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[165].Value = ((int)(Original_lngGLCodeCompanyPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[164].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[165].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeDivisionPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[166].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[167].Value = ((int)(Original_lngGLCodeDivisionPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[166].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[167].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeDepartmentPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[168].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[169].Value = ((int)(Original_lngGLCodeDepartmentPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[168].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[169].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeLocationPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[170].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[171].Value = ((int)(Original_lngGLCodeLocationPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[170].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[171].Value = global::System.DBNull.Value;
            }
            if ((Original_lngGLCodeEventPosition.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[172].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[173].Value = ((int)(Original_lngGLCodeEventPosition.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[172].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[173].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[174].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[175].Value = ((System.DateTime)(Original_dtmFirstWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[174].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[175].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[176].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[177].Value = ((System.DateTime)(Original_dtmFirstWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[176].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[177].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstTwoWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[178].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[179].Value = ((System.DateTime)(Original_dtmFirstTwoWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[178].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[179].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstTwoWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[180].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[181].Value = ((System.DateTime)(Original_dtmFirstTwoWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[180].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[181].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstFourWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[182].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[183].Value = ((System.DateTime)(Original_dtmFirstFourWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[182].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[183].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstFourWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[184].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[185].Value = ((System.DateTime)(Original_dtmFirstFourWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[184].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[185].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstMonthlyPayslipDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[186].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[187].Value = ((System.DateTime)(Original_dtmFirstMonthlyPayslipDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[186].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[187].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmFirstMonthlyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[188].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[189].Value = ((System.DateTime)(Original_dtmFirstMonthlyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[188].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[189].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKTaxDistrict.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[190].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[191].Value = ((int)(Original_lngFKTaxDistrict.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[190].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[191].Value = global::System.DBNull.Value;
            }
            if ((Original_strCompanyGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[192].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[193].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[192].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[193].Value = ((string)(Original_strCompanyGLCode));
            }
            if ((Original_lngDateOfEachMonth.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[194].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[195].Value = ((int)(Original_lngDateOfEachMonth.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[194].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[195].Value = global::System.DBNull.Value;
            }
            if ((Original_lngWeekNumberOfMonth.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[196].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[197].Value = ((int)(Original_lngWeekNumberOfMonth.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[196].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[197].Value = global::System.DBNull.Value;
            }
            if ((Original_lngDayOfWeek.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[198].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[199].Value = ((int)(Original_lngDayOfWeek.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[198].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[199].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[200].Value = ((bool)(Original_blnCHAPSAdviceIndicator));
            this.Adapter.UpdateCommand.Parameters[201].Value = ((bool)(Original_blnYTDIRRem));
            this.Adapter.UpdateCommand.Parameters[202].Value = ((bool)(Original_blnWindowedOHPZ1));
            this.Adapter.UpdateCommand.Parameters[203].Value = ((bool)(Original_blnBACSListDates));
            this.Adapter.UpdateCommand.Parameters[204].Value = ((bool)(Original_blnShowERNI));
            if ((Original_lngBasicPayAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[205].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[206].Value = ((int)(Original_lngBasicPayAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[205].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[206].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[207].Value = ((bool)(Original_blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[208].Value = ((bool)(Original_blnExcludeOnHold));
            this.Adapter.UpdateCommand.Parameters[209].Value = ((bool)(Original_blnDEOFormat));
            this.Adapter.UpdateCommand.Parameters[210].Value = ((bool)(Original_blnEmailPayslipToEmp));
            if ((Original_blnSalaried.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[211].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[212].Value = ((bool)(Original_blnSalaried.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[211].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[212].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[213].Value = ((bool)(Original_blnIrregularPayment));
            if ((Original_strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("Original_strNormalHoursWorked");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[214].Value = ((string)(Original_strNormalHoursWorked));
            }
            this.Adapter.UpdateCommand.Parameters[215].Value = ((bool)(Original_blnHolidayHours));
            this.Adapter.UpdateCommand.Parameters[216].Value = ((double)(Original_dblHolsAllowance));
            this.Adapter.UpdateCommand.Parameters[217].Value = ((int)(Original_lngFKLUPaymentMethod));
            this.Adapter.UpdateCommand.Parameters[218].Value = ((double)(Original_dblPayRate));
            this.Adapter.UpdateCommand.Parameters[219].Value = ((double)(Original_dblStdHours));
            this.Adapter.UpdateCommand.Parameters[220].Value = ((int)(Original_lngFKLUPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[221].Value = ((bool)(Original_blnFreeOfTaxPayments));
            this.Adapter.UpdateCommand.Parameters[222].Value = ((bool)(Original_blnExpensesorBenefits));
            this.Adapter.UpdateCommand.Parameters[223].Value = ((bool)(Original_blnEmpOutOfUK));
            this.Adapter.UpdateCommand.Parameters[224].Value = ((bool)(Original_blnEmpPaidtoThirdParty));
            this.Adapter.UpdateCommand.Parameters[225].Value = ((bool)(Original_blnServicePayments));
            this.Adapter.UpdateCommand.Parameters[226].Value = ((bool)(Original_blnP11DDue));
            this.Adapter.UpdateCommand.Parameters[227].Value = ((int)(Original_lngFKLUNICode));
            this.Adapter.UpdateCommand.Parameters[228].Value = ((bool)(Original_blnHMRCPaymentQuarterly));
            this.Adapter.UpdateCommand.Parameters[229].Value = ((bool)(Original_blnPayDirect));
            this.Adapter.UpdateCommand.Parameters[230].Value = ((int)(Original_lngWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[231].Value = ((int)(Original_lngTwoWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[232].Value = ((int)(Original_lngFourWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[233].Value = ((int)(Original_lngMonthlyPostponement));
            this.Adapter.UpdateCommand.Parameters[234].Value = ((int)(Original_lngAnnualTaxMonth));
            this.Adapter.UpdateCommand.Parameters[235].Value = ((int)(Original_lngHMRCPayment));
            this.Adapter.UpdateCommand.Parameters[236].Value = ((bool)(Original_blnOnePageCalcAuditReport));
            this.Adapter.UpdateCommand.Parameters[237].Value = ((int)(Original_lngFKSection));
            this.Adapter.UpdateCommand.Parameters[238].Value = ((int)(Original_lngEffectiveDateOption));
            this.Adapter.UpdateCommand.Parameters[239].Value = ((int)(Original_lngenmMonthlyPayslipDateSetting));
            this.Adapter.UpdateCommand.Parameters[240].Value = ((int)(lngPKDefaultCompany));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
