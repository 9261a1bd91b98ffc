#pragma warning disable 1591

namespace DORVAVO.Datasets.Standard.dstDefaultCompanyTableAdapters {
    
    
    public partial class tblDefaultCompanyTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// DebuggerNonUserCode makes the debugger step over this method by default.
        /// DataObjectMethod with Insert and true marks it as the default insert method for
        /// designers that bind to data objects, such as ObjectDataSource. The method sets every
        /// value in Adapter.InsertCommand.Parameters by fixed index before it touches the
        /// connection. Values stay on that shared command after the call, and the next successful
        /// call overwrites all of them.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(
                    global::System.Nullable<int> lngFKBankAccount, 
                    global::System.Nullable<int> lngFKLUPayFrequency, 
                    global::System.Nullable<int> lngFKLUBACSFileFormat, 
                    global::System.Nullable<int> lngFKLUCHAPSFileFormat, 
                    global::System.Nullable<int> lngFKContact, 
                    global::System.Nullable<int> lngFKPayslipReport, 
                    string strTaxDistrict, 
                    string strAccountOffice, 
                    bool blnShowBACSHeader, 
                    global::System.Nullable<int> lngNICMethod, 
                    bool blnSERelief, 
                    global::System.Nullable<int> lngSchemeType, 
                    bool blnDisplayForenames, 
                    global::System.Nullable<int> lngStaffNoLength, 
                    global::System.Nullable<int> lngCalculationType, 
                    global::System.Nullable<double> dblRounding, 
                    bool blnPayifNoHours, 
                    bool blnSinglePayslipPerPage, 
                    bool blnForenamesOnPayslip, 
                    bool blnShowPayMethod, 
                    bool blnPrintZeroNetPay, 
                    bool blnPrintSecurityPayslipBoxes, 
                    bool blnPrintSalutation, 
                    bool blnSuppressTitles, 
                    bool blnShowHolidayPay, 
                    bool blnShowHolidayCredits, 
                    bool blnShowEmployersPension, 
                    bool blnPageThrowSections, 
                    bool blnSupressSupercededP11, 
                    bool blnSuppressTitleShading, 
                    bool blnShowEeCostIRRem, 
                    bool blnShowAddressOnPayrollLabels, 
                    bool blnCalcAuditNINetRebate, 
                    string strGLCode, 
                    global::System.Nullable<int> lngGLCodeCompanyLength, 
                    global::System.Nullable<int> lngGLCodeDivisionLength, 
                    global::System.Nullable<int> lngGLCodeDepartmentLength, 
                    global::System.Nullable<int> lngGLCodeLocationLength, 
                    global::System.Nullable<int> lngGLCodeEventLength, 
                    global::System.Nullable<int> lngGLCodeCompanyPosition, 
                    global::System.Nullable<int> lngGLCodeDivisionPosition, 
                    global::System.Nullable<int> lngGLCodeDepartmentPosition, 
                    global::System.Nullable<int> lngGLCodeLocationPosition, 
                    global::System.Nullable<int> lngGLCodeEventPosition, 
                    global::System.Nullable<global::System.DateTime> dtmFirstWeeklyPayslipDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstWeeklyPayPeriodEndDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstTwoWeeklyPayslipDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstTwoWeeklyPayPeriodEndDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstFourWeeklyPayslipDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstFourWeeklyPayPeriodEndDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstMonthlyPayslipDate, 
                    global::System.Nullable<global::System.DateTime> dtmFirstMonthlyPayPeriodEndDate, 
                    global::System.Nullable<int> lngFKTaxDistrict, 
                    string strCompanyGLCode, 
                    global::System.Nullable<int> lngDateOfEachMonth, 
                    global::System.Nullable<int> lngWeekNumberOfMonth, 
                    global::System.Nullable<int> lngDayOfWeek, 
                    bool blnCHAPSAdviceIndicator, 
                    bool blnYTDIRRem, 
                    bool blnWindowedOHPZ1, 
                    bool blnBACSListDates, 
                    bool blnShowERNI, 
                    global::System.Nullable<int> lngBasicPayAdjustment, 
                    bool blnThreePartP45Stat, 
                    bool blnExcludeOnHold, 
                    bool blnDEOFormat, 
                    bool blnEmailPayslipToEmp, 
                    global::System.Nullable<bool> blnSalaried, 
                    bool blnIrregularPayment, 
                    string strNormalHoursWorked, 
                    bool blnHolidayHours, 
                    double dblHolsAllowance, 
                    int lngFKLUPaymentMethod, 
                    double dblPayRate, 
                    double dblStdHours, 
                    int lngFKLUPensionSchemeType, 
                    bool blnFreeOfTaxPayments, 
                    bool blnExpensesorBenefits, 
                    bool blnEmpOutOfUK, 
                    bool blnEmpPaidtoThirdParty, 
                    bool blnServicePayments, 
                    bool blnP11DDue, 
                    int lngFKLUNICode, 
                    bool blnHMRCPaymentQuarterly, 
                    string strQuarterlyRptTextPayDirect, 
                    string strQuarterlyRptTextNotPD, 
                    bool blnPayDirect, 
                    int lngWeeklyPostponement, 
                    int lngTwoWeeklyPostponement, 
                    int lngFourWeeklyPostponement, 
                    int lngMonthlyPostponement, 
                    int lngAnnualTaxMonth, 
                    int lngHMRCPayment, 
                    bool blnOnePageCalcAuditReport, 
                    int lngFKSection, 
                    int lngEffectiveDateOption, 
                    string strEmailSubject, 
                    string strEmailMessage, 
                    string strCompanyEmailSubject, 
                    string strCompanyEmailMessage, 
                    string strAutoEnrolmentLetter, 
                    string strAutoEnrolmentInsert, 
                    string strNonEnrolmentLetter, 
                    string strPostponementLetter, 
                    int lngenmMonthlyPayslipDateSetting) {
            // Nullable ints all follow this pattern. A present value is boxed into the parameter.
            // A missing value becomes DBNull.Value, which is how ADO.NET stands for a database
            // NULL. For example, lngFKBankAccount = 12 puts 12 in parameter 0, and
            // lngFKBankAccount = null puts DBNull.Value there, so the column is written as NULL.
            if ((lngFKBankAccount.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKBankAccount.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            if ((lngFKLUPayFrequency.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKLUPayFrequency.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngFKLUBACSFileFormat.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKLUBACSFileFormat.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            if ((lngFKLUCHAPSFileFormat.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKLUCHAPSFileFormat.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((lngFKContact.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngFKContact.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayslipReport.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((int)(lngFKPayslipReport.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            // Optional strings are checked for a null reference, not with HasValue. Null becomes
            // DBNull.Value and any other string is passed through unchanged. Parameters 6 and 7
            // are the first two of the eight strings handled this way.
            if ((strTaxDistrict == null)) {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = ((string)(strTaxDistrict));
            }
            if ((strAccountOffice == null)) {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = ((string)(strAccountOffice));
            }
            // Plain bool arguments cannot be null, so they go straight into their parameter with
            // no DBNull branch. The cast only restates the type before the value is boxed into the
            // object-typed Value property.
            this.Adapter.InsertCommand.Parameters[8].Value = ((bool)(blnShowBACSHeader));
            if ((lngNICMethod.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((int)(lngNICMethod.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[10].Value = ((bool)(blnSERelief));
            if ((lngSchemeType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((int)(lngSchemeType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[12].Value = ((bool)(blnDisplayForenames));
            if ((lngStaffNoLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[13].Value = ((int)(lngStaffNoLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((lngCalculationType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((int)(lngCalculationType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            // dblRounding is the only nullable double. It uses the same HasValue test, so null is
            // stored as NULL, not as 0.0, which lets the column tell 'unset' apart from a rounding
            // value of zero.
            if ((dblRounding.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((double)(dblRounding.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[16].Value = ((bool)(blnPayifNoHours));
            this.Adapter.InsertCommand.Parameters[17].Value = ((bool)(blnSinglePayslipPerPage));
            this.Adapter.InsertCommand.Parameters[18].Value = ((bool)(blnForenamesOnPayslip));
            this.Adapter.InsertCommand.Parameters[19].Value = ((bool)(blnShowPayMethod));
            this.Adapter.InsertCommand.Parameters[20].Value = ((bool)(blnPrintZeroNetPay));
            this.Adapter.InsertCommand.Parameters[21].Value = ((bool)(blnPrintSecurityPayslipBoxes));
            this.Adapter.InsertCommand.Parameters[22].Value = ((bool)(blnPrintSalutation));
            this.Adapter.InsertCommand.Parameters[23].Value = ((bool)(blnSuppressTitles));
            this.Adapter.InsertCommand.Parameters[24].Value = ((bool)(blnShowHolidayPay));
            this.Adapter.InsertCommand.Parameters[25].Value = ((bool)(blnShowHolidayCredits));
            this.Adapter.InsertCommand.Parameters[26].Value = ((bool)(blnShowEmployersPension));
            this.Adapter.InsertCommand.Parameters[27].Value = ((bool)(blnPageThrowSections));
            this.Adapter.InsertCommand.Parameters[28].Value = ((bool)(blnSupressSupercededP11));
            this.Adapter.InsertCommand.Parameters[29].Value = ((bool)(blnSuppressTitleShading));
            this.Adapter.InsertCommand.Parameters[30].Value = ((bool)(blnShowEeCostIRRem));
            this.Adapter.InsertCommand.Parameters[31].Value = ((bool)(blnShowAddressOnPayrollLabels));
            this.Adapter.InsertCommand.Parameters[32].Value = ((bool)(blnCalcAuditNINetRebate));
            if ((strGLCode == null)) {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = ((string)(strGLCode));
            }
            // The GL code lengths (indices 34 to 38) and positions (indices 39 to 43) are each
            // nullable and written on their own. This method does not check that a length and its
            // matching position are both set, or that they fit within strGLCode.
            if ((lngGLCodeCompanyLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((int)(lngGLCodeCompanyLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDivisionLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((int)(lngGLCodeDivisionLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDepartmentLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((int)(lngGLCodeDepartmentLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeLocationLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[37].Value = ((int)(lngGLCodeLocationLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeEventLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((int)(lngGLCodeEventLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeCompanyPosition.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((int)(lngGLCodeCompanyPosition.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDivisionPosition.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((int)(lngGLCodeDivisionPosition.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeDepartmentPosition.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((int)(lngGLCodeDepartmentPosition.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeLocationPosition.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((int)(lngGLCodeLocationPosition.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((lngGLCodeEventPosition.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[43].Value = ((int)(lngGLCodeEventPosition.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            // The eight nullable DateTime arguments, indices 44 to 51, come in pairs of payslip
            // date and period end date for the weekly, two-weekly, four-weekly and monthly
            // settings. Each one is tested on its own, so a payslip date can be stored while its
            // period end date is NULL.
            if ((dtmFirstWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((System.DateTime)(dtmFirstWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[45].Value = ((System.DateTime)(dtmFirstWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstTwoWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[46].Value = ((System.DateTime)(dtmFirstTwoWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstTwoWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[47].Value = ((System.DateTime)(dtmFirstTwoWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstFourWeeklyPayslipDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((System.DateTime)(dtmFirstFourWeeklyPayslipDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstFourWeeklyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[49].Value = ((System.DateTime)(dtmFirstFourWeeklyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstMonthlyPayslipDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((System.DateTime)(dtmFirstMonthlyPayslipDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dtmFirstMonthlyPayPeriodEndDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((System.DateTime)(dtmFirstMonthlyPayPeriodEndDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            // lngFKTaxDistrict is stored separately from strTaxDistrict at index 6. Either one,
            // both, or neither can be NULL, and nothing here compares them.
            if ((lngFKTaxDistrict.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((int)(lngFKTaxDistrict.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((strCompanyGLCode == null)) {
                this.Adapter.InsertCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[53].Value = ((string)(strCompanyGLCode));
            }
            // lngDateOfEachMonth, lngWeekNumberOfMonth and lngDayOfWeek are passed as given with
            // no range check. Any limit on values such as 0 or 32 can only come from the database
            // schema or from the caller.
            if ((lngDateOfEachMonth.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((int)(lngDateOfEachMonth.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((lngWeekNumberOfMonth.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((int)(lngWeekNumberOfMonth.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((lngDayOfWeek.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[56].Value = ((int)(lngDayOfWeek.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            // These five flags, indices 57 to 61, are non-nullable and always written, so each
            // insert stores an explicit true or false for them.
            this.Adapter.InsertCommand.Parameters[57].Value = ((bool)(blnCHAPSAdviceIndicator));
            this.Adapter.InsertCommand.Parameters[58].Value = ((bool)(blnYTDIRRem));
            this.Adapter.InsertCommand.Parameters[59].Value = ((bool)(blnWindowedOHPZ1));
            this.Adapter.InsertCommand.Parameters[60].Value = ((bool)(blnBACSListDates));
            this.Adapter.InsertCommand.Parameters[61].Value = ((bool)(blnShowERNI));
            // lngBasicPayAdjustment is nullable even though it sits among non-nullable flags, so
            // it is the only value between indices 57 and 68 that can be stored as NULL.
            if ((lngBasicPayAdjustment.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[62].Value = ((int)(lngBasicPayAdjustment.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[63].Value = ((bool)(blnThreePartP45Stat));
            this.Adapter.InsertCommand.Parameters[64].Value = ((bool)(blnExcludeOnHold));
            this.Adapter.InsertCommand.Parameters[65].Value = ((bool)(blnDEOFormat));
            this.Adapter.InsertCommand.Parameters[66].Value = ((bool)(blnEmailPayslipToEmp));
            // blnSalaried is the only nullable bool. Unlike the flags around it, it can store NULL
            // as a third state besides true and false.
            if ((blnSalaried.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[67].Value = ((bool)(blnSalaried.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[68].Value = ((bool)(blnIrregularPayment));
            // strNormalHoursWorked is required. A null reference throws ArgumentNullException
            // naming the argument instead of storing NULL. At this point parameters 0 to 68
            // already hold this call's values, but no connection has been opened and no command
            // has run, so nothing reaches the database.
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                this.Adapter.InsertCommand.Parameters[69].Value = ((string)(strNormalHoursWorked));
            }
            this.Adapter.InsertCommand.Parameters[70].Value = ((bool)(blnHolidayHours));
            // From here the doubles and ints are non-nullable and are written directly. Zero is
            // stored as zero, and a caller cannot ask for NULL in these columns through this
            // method.
            this.Adapter.InsertCommand.Parameters[71].Value = ((double)(dblHolsAllowance));
            this.Adapter.InsertCommand.Parameters[72].Value = ((int)(lngFKLUPaymentMethod));
            this.Adapter.InsertCommand.Parameters[73].Value = ((double)(dblPayRate));
            this.Adapter.InsertCommand.Parameters[74].Value = ((double)(dblStdHours));
            this.Adapter.InsertCommand.Parameters[75].Value = ((int)(lngFKLUPensionSchemeType));
            this.Adapter.InsertCommand.Parameters[76].Value = ((bool)(blnFreeOfTaxPayments));
            this.Adapter.InsertCommand.Parameters[77].Value = ((bool)(blnExpensesorBenefits));
            this.Adapter.InsertCommand.Parameters[78].Value = ((bool)(blnEmpOutOfUK));
            this.Adapter.InsertCommand.Parameters[79].Value = ((bool)(blnEmpPaidtoThirdParty));
            this.Adapter.InsertCommand.Parameters[80].Value = ((bool)(blnServicePayments));
            this.Adapter.InsertCommand.Parameters[81].Value = ((bool)(blnP11DDue));
            this.Adapter.InsertCommand.Parameters[82].Value = ((int)(lngFKLUNICode));
            this.Adapter.InsertCommand.Parameters[83].Value = ((bool)(blnHMRCPaymentQuarterly));
            // Both quarterly report texts, indices 84 and 85, are optional and map null to
            // DBNull.Value. Their required neighbours throw on null.
            if ((strQuarterlyRptTextPayDirect == null)) {
                this.Adapter.InsertCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[84].Value = ((string)(strQuarterlyRptTextPayDirect));
            }
            if ((strQuarterlyRptTextNotPD == null)) {
                this.Adapter.InsertCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[85].Value = ((string)(strQuarterlyRptTextNotPD));
            }
            this.Adapter.InsertCommand.Parameters[86].Value = ((bool)(blnPayDirect));
            // The four postponement values at indices 87 to 90 and the ints after them are plain
            // int arguments. The caller must always supply a number, and no range check is made
            // here.
            this.Adapter.InsertCommand.Parameters[87].Value = ((int)(lngWeeklyPostponement));
            this.Adapter.InsertCommand.Parameters[88].Value = ((int)(lngTwoWeeklyPostponement));
            this.Adapter.InsertCommand.Parameters[89].Value = ((int)(lngFourWeeklyPostponement));
            this.Adapter.InsertCommand.Parameters[90].Value = ((int)(lngMonthlyPostponement));
            this.Adapter.InsertCommand.Parameters[91].Value = ((int)(lngAnnualTaxMonth));
            this.Adapter.InsertCommand.Parameters[92].Value = ((int)(lngHMRCPayment));
            this.Adapter.InsertCommand.Parameters[93].Value = ((bool)(blnOnePageCalcAuditReport));
            this.Adapter.InsertCommand.Parameters[94].Value = ((int)(lngFKSection));
            this.Adapter.InsertCommand.Parameters[95].Value = ((int)(lngEffectiveDateOption));
            // The employee email subject and message, indices 96 and 97, are optional and become
            // NULL when null. The company email subject and message that follow are required.
            if ((strEmailSubject == null)) {
                this.Adapter.InsertCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[96].Value = ((string)(strEmailSubject));
            }
            if ((strEmailMessage == null)) {
                this.Adapter.InsertCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[97].Value = ((string)(strEmailMessage));
            }
            // Every string from index 98 to 103 is required. Each check runs in argument order, so
            // the first null found is the one reported and later parameters are left unassigned
            // for this call. For example, passing null for both strCompanyEmailMessage and
            // strPostponementLetter reports strCompanyEmailMessage.
            if ((strCompanyEmailSubject == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailSubject");
            }
            else {
                this.Adapter.InsertCommand.Parameters[98].Value = ((string)(strCompanyEmailSubject));
            }
            if ((strCompanyEmailMessage == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailMessage");
            }
            else {
                this.Adapter.InsertCommand.Parameters[99].Value = ((string)(strCompanyEmailMessage));
            }
            if ((strAutoEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentLetter");
            }
            else {
                this.Adapter.InsertCommand.Parameters[100].Value = ((string)(strAutoEnrolmentLetter));
            }
            if ((strAutoEnrolmentInsert == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentInsert");
            }
            else {
                this.Adapter.InsertCommand.Parameters[101].Value = ((string)(strAutoEnrolmentInsert));
            }
            if ((strNonEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strNonEnrolmentLetter");
            }
            else {
                this.Adapter.InsertCommand.Parameters[102].Value = ((string)(strNonEnrolmentLetter));
            }
            if ((strPostponementLetter == null)) {
                throw new global::System.ArgumentNullException("strPostponementLetter");
            }
            else {
                this.Adapter.InsertCommand.Parameters[103].Value = ((string)(strPostponementLetter));
            }
            // Index 104 is the last of the 105 values set, indices 0 through 104. It must match
            // the final entry of the insert command's parameter collection, or the values will be
            // written to the wrong columns.
            this.Adapter.InsertCommand.Parameters[104].Value = ((int)(lngenmMonthlyPayslipDateSetting));
            // The starting state is saved so the finally block can put the connection back as it
            // was. A connection the caller already opened is left open.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            // ConnectionState is a flags enumeration, so the Open bit is tested with a bitwise
            // AND. Closed is 0, so Closed & Open gives 0, which is not Open, and Open() is called.
            // Any state with the Open bit set skips the call.
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // Open() runs only after every argument check has passed. An ArgumentNullException
                // above therefore never leaves behind a connection that this method opened.
                this.Adapter.InsertCommand.Connection.Open();
            }
            // returnValue is declared outside the try block so it is still in scope after the
            // finally block has run and can be returned.
            int returnValue;
            try {
                // ExecuteNonQuery returns the provider's count of affected rows. If the database
                // raises an error, it passes to the caller after the finally block has run, and
                // returnValue is never used.
                returnValue = ((int)(this.Adapter.InsertCommand.ExecuteNonQuery()));
            }
            finally {
                // The connection is closed only when it was Closed on entry. This way a caller
                // that opens the connection itself, for example to run several inserts in a row,
                // keeps it open across calls.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            // Returns the ExecuteNonQuery count unchanged. The method does no further check on how
            // many rows were affected.
            return returnValue;
        }
    }
}

#pragma warning restore 1591
