namespace DORVAVO.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDefaultCompany : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblDefaultCompanyDataTable : global::System.Data.TypedTableBase<tblDefaultCompanyRow> {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnlngPKDefaultCompany = new global::System.Data.DataColumn("lngPKDefaultCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKDefaultCompany);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngFKLUBACSFileFormat = new global::System.Data.DataColumn("lngFKLUBACSFileFormat", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUBACSFileFormat);
                this.columnlngFKLUCHAPSFileFormat = new global::System.Data.DataColumn("lngFKLUCHAPSFileFormat", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUCHAPSFileFormat);
                this.columnlngFKContact = new global::System.Data.DataColumn("lngFKContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKContact);
                this.columnlngFKPayslipReport = new global::System.Data.DataColumn("lngFKPayslipReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayslipReport);
                this.columnstrTaxDistrict = new global::System.Data.DataColumn("strTaxDistrict", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxDistrict);
                this.columnstrAccountOffice = new global::System.Data.DataColumn("strAccountOffice", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountOffice);
                this.columnblnShowBACSHeader = new global::System.Data.DataColumn("blnShowBACSHeader", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowBACSHeader);
                this.columnlngNICMethod = new global::System.Data.DataColumn("lngNICMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNICMethod);
                this.columnblnSERelief = new global::System.Data.DataColumn("blnSERelief", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSERelief);
                this.columnlngSchemeType = new global::System.Data.DataColumn("lngSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSchemeType);
                this.columnblnDisplayForenames = new global::System.Data.DataColumn("blnDisplayForenames", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisplayForenames);
                this.columnlngStaffNoLength = new global::System.Data.DataColumn("lngStaffNoLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngStaffNoLength);
                this.columnlngCalculationType = new global::System.Data.DataColumn("lngCalculationType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCalculationType);
                this.columndblRounding = new global::System.Data.DataColumn("dblRounding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRounding);
                this.columnblnPayifNoHours = new global::System.Data.DataColumn("blnPayifNoHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayifNoHours);
                this.columnblnSinglePayslipPerPage = new global::System.Data.DataColumn("blnSinglePayslipPerPage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSinglePayslipPerPage);
                this.columnblnForenamesOnPayslip = new global::System.Data.DataColumn("blnForenamesOnPayslip", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnForenamesOnPayslip);
                this.columnblnShowPayMethod = new global::System.Data.DataColumn("blnShowPayMethod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowPayMethod);
                this.columnblnPrintZeroNetPay = new global::System.Data.DataColumn("blnPrintZeroNetPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintZeroNetPay);
                this.columnblnPrintSecurityPayslipBoxes = new global::System.Data.DataColumn("blnPrintSecurityPayslipBoxes", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintSecurityPayslipBoxes);
                this.columnblnPrintSalutation = new global::System.Data.DataColumn("blnPrintSalutation", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintSalutation);
                this.columnblnSuppressTitles = new global::System.Data.DataColumn("blnSuppressTitles", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressTitles);
                this.columnblnShowHolidayPay = new global::System.Data.DataColumn("blnShowHolidayPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowHolidayPay);
                this.columnblnShowHolidayCredits = new global::System.Data.DataColumn("blnShowHolidayCredits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowHolidayCredits);
                this.columnblnShowEmployersPension = new global::System.Data.DataColumn("blnShowEmployersPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowEmployersPension);
                this.columnblnPageThrowSections = new global::System.Data.DataColumn("blnPageThrowSections", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPageThrowSections);
                this.columnblnSupressSupercededP11 = new global::System.Data.DataColumn("blnSupressSupercededP11", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSupressSupercededP11);
                this.columnblnSuppressTitleShading = new global::System.Data.DataColumn("blnSuppressTitleShading", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressTitleShading);
                this.columnblnShowEeCostIRRem = new global::System.Data.DataColumn("blnShowEeCostIRRem", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowEeCostIRRem);
                this.columnblnShowAddressOnPayrollLabels = new global::System.Data.DataColumn("blnShowAddressOnPayrollLabels", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowAddressOnPayrollLabels);
                this.columnblnCalcAuditNINetRebate = new global::System.Data.DataColumn("blnCalcAuditNINetRebate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCalcAuditNINetRebate);
                this.columnstrGLCode = new global::System.Data.DataColumn("strGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLCode);
                this.columnlngGLCodeCompanyLength = new global::System.Data.DataColumn("lngGLCodeCompanyLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeCompanyLength);
                this.columnlngGLCodeDivisionLength = new global::System.Data.DataColumn("lngGLCodeDivisionLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDivisionLength);
                this.columnlngGLCodeDepartmentLength = new global::System.Data.DataColumn("lngGLCodeDepartmentLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDepartmentLength);
                this.columnlngGLCodeLocationLength = new global::System.Data.DataColumn("lngGLCodeLocationLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeLocationLength);
                this.columnlngGLCodeEventLength = new global::System.Data.DataColumn("lngGLCodeEventLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeEventLength);
                this.columnlngGLCodeCompanyPosition = new global::System.Data.DataColumn("lngGLCodeCompanyPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeCompanyPosition);
                this.columnlngGLCodeDivisionPosition = new global::System.Data.DataColumn("lngGLCodeDivisionPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDivisionPosition);
                this.columnlngGLCodeDepartmentPosition = new global::System.Data.DataColumn("lngGLCodeDepartmentPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDepartmentPosition);
                this.columnlngGLCodeLocationPosition = new global::System.Data.DataColumn("lngGLCodeLocationPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeLocationPosition);
                this.columnlngGLCodeEventPosition = new global::System.Data.DataColumn("lngGLCodeEventPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeEventPosition);
                this.columndtmFirstWeeklyPayslipDate = new global::System.Data.DataColumn("dtmFirstWeeklyPayslipDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstWeeklyPayslipDate);
                this.columndtmFirstWeeklyPayPeriodEndDate = new global::System.Data.DataColumn("dtmFirstWeeklyPayPeriodEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstWeeklyPayPeriodEndDate);
                this.columndtmFirstTwoWeeklyPayslipDate = new global::System.Data.DataColumn("dtmFirstTwoWeeklyPayslipDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstTwoWeeklyPayslipDate);
                this.columndtmFirstTwoWeeklyPayPeriodEndDate = new global::System.Data.DataColumn("dtmFirstTwoWeeklyPayPeriodEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstTwoWeeklyPayPeriodEndDate);
                this.columndtmFirstFourWeeklyPayslipDate = new global::System.Data.DataColumn("dtmFirstFourWeeklyPayslipDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstFourWeeklyPayslipDate);
                this.columndtmFirstFourWeeklyPayPeriodEndDate = new global::System.Data.DataColumn("dtmFirstFourWeeklyPayPeriodEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstFourWeeklyPayPeriodEndDate);
                this.columndtmFirstMonthlyPayslipDate = new global::System.Data.DataColumn("dtmFirstMonthlyPayslipDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstMonthlyPayslipDate);
                this.columndtmFirstMonthlyPayPeriodEndDate = new global::System.Data.DataColumn("dtmFirstMonthlyPayPeriodEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFirstMonthlyPayPeriodEndDate);
                this.columnlngFKTaxDistrict = new global::System.Data.DataColumn("lngFKTaxDistrict", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKTaxDistrict);
                this.columnstrCompanyGLCode = new global::System.Data.DataColumn("strCompanyGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyGLCode);
                this.columnlngDateOfEachMonth = new global::System.Data.DataColumn("lngDateOfEachMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDateOfEachMonth);
                this.columnlngWeekNumberOfMonth = new global::System.Data.DataColumn("lngWeekNumberOfMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNumberOfMonth);
                this.columnlngDayOfWeek = new global::System.Data.DataColumn("lngDayOfWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDayOfWeek);
                this.columnblnCHAPSAdviceIndicator = new global::System.Data.DataColumn("blnCHAPSAdviceIndicator", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCHAPSAdviceIndicator);
                this.columnblnYTDIRRem = new global::System.Data.DataColumn("blnYTDIRRem", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnYTDIRRem);
                this.columnblnWindowedOHPZ1 = new global::System.Data.DataColumn("blnWindowedOHPZ1", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWindowedOHPZ1);
                this.columnblnBACSListDates = new global::System.Data.DataColumn("blnBACSListDates", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSListDates);
                this.columnblnShowERNI = new global::System.Data.DataColumn("blnShowERNI", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowERNI);
                this.columnlngBasicPayAdjustment = new global::System.Data.DataColumn("lngBasicPayAdjustment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicPayAdjustment);
                this.columnblnThreePartP45Stat = new global::System.Data.DataColumn("blnThreePartP45Stat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnThreePartP45Stat);
                this.columnblnExcludeOnHold = new global::System.Data.DataColumn("blnExcludeOnHold", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExcludeOnHold);
                this.columnblnDEOFormat = new global::System.Data.DataColumn("blnDEOFormat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDEOFormat);
                this.columnblnEmailPayslipToEmp = new global::System.Data.DataColumn("blnEmailPayslipToEmp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmailPayslipToEmp);
                this.columnblnSalaried = new global::System.Data.DataColumn("blnSalaried", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaried);
                this.columnblnIrregularPayment = new global::System.Data.DataColumn("blnIrregularPayment", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIrregularPayment);
                this.columnstrNormalHoursWorked = new global::System.Data.DataColumn("strNormalHoursWorked", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNormalHoursWorked);
                this.columnblnHolidayHours = new global::System.Data.DataColumn("blnHolidayHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayHours);
                this.columndblHolsAllowance = new global::System.Data.DataColumn("dblHolsAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolsAllowance);
                this.columnlngFKLUPaymentMethod = new global::System.Data.DataColumn("lngFKLUPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPaymentMethod);
                this.columndblPayRate = new global::System.Data.DataColumn("dblPayRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPayRate);
                this.columndblStdHours = new global::System.Data.DataColumn("dblStdHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStdHours);
                this.columnlngFKLUPensionSchemeType = new global::System.Data.DataColumn("lngFKLUPensionSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPensionSchemeType);
                this.columnblnFreeOfTaxPayments = new global::System.Data.DataColumn("blnFreeOfTaxPayments", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFreeOfTaxPayments);
                this.columnblnExpensesorBenefits = new global::System.Data.DataColumn("blnExpensesorBenefits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExpensesorBenefits);
                this.columnblnEmpOutOfUK = new global::System.Data.DataColumn("blnEmpOutOfUK", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpOutOfUK);
                this.columnblnEmpPaidtoThirdParty = new global::System.Data.DataColumn("blnEmpPaidtoThirdParty", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpPaidtoThirdParty);
                this.columnblnServicePayments = new global::System.Data.DataColumn("blnServicePayments", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnServicePayments);
                this.columnblnP11DDue = new global::System.Data.DataColumn("blnP11DDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP11DDue);
                this.columnlngFKLUNICode = new global::System.Data.DataColumn("lngFKLUNICode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUNICode);
                this.columnblnHMRCPaymentQuarterly = new global::System.Data.DataColumn("blnHMRCPaymentQuarterly", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHMRCPaymentQuarterly);
                this.columnstrQuarterlyRptTextPayDirect = new global::System.Data.DataColumn("strQuarterlyRptTextPayDirect", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrQuarterlyRptTextPayDirect);
                this.columnstrQuarterlyRptTextNotPD = new global::System.Data.DataColumn("strQuarterlyRptTextNotPD", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrQuarterlyRptTextNotPD);
                this.columnblnPayDirect = new global::System.Data.DataColumn("blnPayDirect", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayDirect);
                this.columnlngWeeklyPostponement = new global::System.Data.DataColumn("lngWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponement);
                this.columnlngTwoWeeklyPostponement = new global::System.Data.DataColumn("lngTwoWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponement);
                this.columnlngFourWeeklyPostponement = new global::System.Data.DataColumn("lngFourWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponement);
                this.columnlngMonthlyPostponement = new global::System.Data.DataColumn("lngMonthlyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponement);
                this.columnlngAnnualTaxMonth = new global::System.Data.DataColumn("lngAnnualTaxMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAnnualTaxMonth);
                this.columnlngHMRCPayment = new global::System.Data.DataColumn("lngHMRCPayment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHMRCPayment);
                this.columnblnOnePageCalcAuditReport = new global::System.Data.DataColumn("blnOnePageCalcAuditReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnOnePageCalcAuditReport);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnlngEffectiveDateOption = new global::System.Data.DataColumn("lngEffectiveDateOption", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEffectiveDateOption);
                this.columnstrEmailSubject = new global::System.Data.DataColumn("strEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailSubject);
                this.columnstrEmailMessage = new global::System.Data.DataColumn("strEmailMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailMessage);
                this.columnstrCompanyEmailSubject = new global::System.Data.DataColumn("strCompanyEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmailSubject);
                this.columnstrCompanyEmailMessage = new global::System.Data.DataColumn("strCompanyEmailMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmailMessage);
                this.columnstrAutoEnrolmentLetter = new global::System.Data.DataColumn("strAutoEnrolmentLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentLetter);
                this.columnstrAutoEnrolmentInsert = new global::System.Data.DataColumn("strAutoEnrolmentInsert", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentInsert);
                this.columnstrNonEnrolmentLetter = new global::System.Data.DataColumn("strNonEnrolmentLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNonEnrolmentLetter);
                this.columnstrPostponementLetter = new global::System.Data.DataColumn("strPostponementLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostponementLetter);
                this.columnlngenmMonthlyPayslipDateSetting = new global::System.Data.DataColumn("lngenmMonthlyPayslipDateSetting", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmMonthlyPayslipDateSetting);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnlngPKDefaultCompany}, true));
                this.columnlngPKDefaultCompany.AutoIncrement = true;
                this.columnlngPKDefaultCompany.AutoIncrementSeed = -1;
                this.columnlngPKDefaultCompany.AutoIncrementStep = -1;
                this.columnlngPKDefaultCompany.AllowDBNull = false;
                this.columnlngPKDefaultCompany.ReadOnly = true;
                this.columnlngPKDefaultCompany.Unique = true;
                this.columnstrTaxDistrict.MaxLength = 12;
                this.columnstrAccountOffice.MaxLength = 50;
                this.columnblnShowBACSHeader.AllowDBNull = false;
                this.columnblnSERelief.AllowDBNull = false;
                this.columnblnDisplayForenames.AllowDBNull = false;
                this.columnblnPayifNoHours.AllowDBNull = false;
                this.columnblnSinglePayslipPerPage.AllowDBNull = false;
                this.columnblnForenamesOnPayslip.AllowDBNull = false;
                this.columnblnShowPayMethod.AllowDBNull = false;
                this.columnblnPrintZeroNetPay.AllowDBNull = false;
                this.columnblnPrintSecurityPayslipBoxes.AllowDBNull = false;
                this.columnblnPrintSalutation.AllowDBNull = false;
                this.columnblnSuppressTitles.AllowDBNull = false;
                this.columnblnShowHolidayPay.AllowDBNull = false;
                this.columnblnShowHolidayCredits.AllowDBNull = false;
                this.columnblnShowEmployersPension.AllowDBNull = false;
                this.columnblnPageThrowSections.AllowDBNull = false;
                this.columnblnSupressSupercededP11.AllowDBNull = false;
                this.columnblnSuppressTitleShading.AllowDBNull = false;
                this.columnblnShowEeCostIRRem.AllowDBNull = false;
                this.columnblnShowAddressOnPayrollLabels.AllowDBNull = false;
                this.columnblnCalcAuditNINetRebate.AllowDBNull = false;
                this.columnstrGLCode.MaxLength = 20;
                this.columnstrCompanyGLCode.MaxLength = 20;
                this.columnblnCHAPSAdviceIndicator.AllowDBNull = false;
                this.columnblnYTDIRRem.AllowDBNull = false;
                this.columnblnWindowedOHPZ1.AllowDBNull = false;
                this.columnblnBACSListDates.AllowDBNull = false;
                this.columnblnShowERNI.AllowDBNull = false;
                this.columnblnThreePartP45Stat.AllowDBNull = false;
                this.columnblnExcludeOnHold.AllowDBNull = false;
                this.columnblnDEOFormat.AllowDBNull = false;
                this.columnblnEmailPayslipToEmp.AllowDBNull = false;
                this.columnblnIrregularPayment.AllowDBNull = false;
                this.columnstrNormalHoursWorked.AllowDBNull = false;
                this.columnstrNormalHoursWorked.MaxLength = 1;
                this.columnblnHolidayHours.AllowDBNull = false;
                this.columndblHolsAllowance.AllowDBNull = false;
                this.columnlngFKLUPaymentMethod.AllowDBNull = false;
                this.columndblPayRate.AllowDBNull = false;
                this.columndblStdHours.AllowDBNull = false;
                this.columnlngFKLUPensionSchemeType.AllowDBNull = false;
                this.columnblnFreeOfTaxPayments.AllowDBNull = false;
                this.columnblnExpensesorBenefits.AllowDBNull = false;
                this.columnblnEmpOutOfUK.AllowDBNull = false;
                this.columnblnEmpPaidtoThirdParty.AllowDBNull = false;
                this.columnblnServicePayments.AllowDBNull = false;
                this.columnblnP11DDue.AllowDBNull = false;
                this.columnlngFKLUNICode.AllowDBNull = false;
                this.columnblnHMRCPaymentQuarterly.AllowDBNull = false;
                this.columnstrQuarterlyRptTextPayDirect.MaxLength = 1073741823;
                this.columnstrQuarterlyRptTextNotPD.MaxLength = 1073741823;
                this.columnblnPayDirect.AllowDBNull = false;
                this.columnlngWeeklyPostponement.AllowDBNull = false;
                this.columnlngTwoWeeklyPostponement.AllowDBNull = false;
                this.columnlngFourWeeklyPostponement.AllowDBNull = false;
                this.columnlngMonthlyPostponement.AllowDBNull = false;
                this.columnlngAnnualTaxMonth.AllowDBNull = false;
                this.columnlngHMRCPayment.AllowDBNull = false;
                this.columnblnOnePageCalcAuditReport.AllowDBNull = false;
                this.columnlngFKSection.AllowDBNull = false;
                this.columnlngEffectiveDateOption.AllowDBNull = false;
                this.columnstrEmailSubject.MaxLength = 1073741823;
                this.columnstrEmailMessage.MaxLength = 1073741823;
                this.columnstrCompanyEmailSubject.AllowDBNull = false;
                this.columnstrCompanyEmailSubject.MaxLength = 1073741823;
                this.columnstrCompanyEmailMessage.AllowDBNull = false;
                this.columnstrCompanyEmailMessage.MaxLength = 1073741823;
                this.columnstrAutoEnrolmentLetter.AllowDBNull = false;
                this.columnstrAutoEnrolmentLetter.MaxLength = 1073741823;
                this.columnstrAutoEnrolmentInsert.AllowDBNull = false;
                this.columnstrAutoEnrolmentInsert.MaxLength = 1073741823;
                this.columnstrNonEnrolmentLetter.AllowDBNull = false;
                this.columnstrNonEnrolmentLetter.MaxLength = 1073741823;
                this.columnstrPostponementLetter.AllowDBNull = false;
                this.columnstrPostponementLetter.MaxLength = 1073741823;
                this.columnlngenmMonthlyPayslipDateSetting.AllowDBNull = false;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblDefaultCompanyRow NewtblDefaultCompanyRow() {
                return ((tblDefaultCompanyRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblDefaultCompanyRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(tblDefaultCompanyRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.tblDefaultCompanyRowChanged != null)) {
                    this.tblDefaultCompanyRowChanged(this, new tblDefaultCompanyRowChangeEvent(((tblDefaultCompanyRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.tblDefaultCompanyRowChanging != null)) {
                    this.tblDefaultCompanyRowChanging(this, new tblDefaultCompanyRowChangeEvent(((tblDefaultCompanyRow)(e.Row)), e.Action));
                }
            }
        }
    }
}

#pragma warning restore 1591
