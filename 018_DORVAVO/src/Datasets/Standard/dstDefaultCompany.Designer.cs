#pragma warning disable 1591

namespace DORVAVO.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstDefaultCompany")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstDefaultCompany : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class tblDefaultCompanyDataTable : global::System.Data.TypedTableBase<tblDefaultCompanyRow> {
            
            private global::System.Data.DataColumn columnlngPKDefaultCompany;
            
            private global::System.Data.DataColumn columnlngFKBankAccount;
            
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            
            private global::System.Data.DataColumn columnlngFKLUBACSFileFormat;
            
            private global::System.Data.DataColumn columnlngFKLUCHAPSFileFormat;
            
            private global::System.Data.DataColumn columnlngFKContact;
            
            private global::System.Data.DataColumn columnlngFKPayslipReport;
            
            private global::System.Data.DataColumn columnstrTaxDistrict;
            
            private global::System.Data.DataColumn columnstrAccountOffice;
            
            private global::System.Data.DataColumn columnblnShowBACSHeader;
            
            private global::System.Data.DataColumn columnlngNICMethod;
            
            private global::System.Data.DataColumn columnblnSERelief;
            
            private global::System.Data.DataColumn columnlngSchemeType;
            
            private global::System.Data.DataColumn columnblnDisplayForenames;
            
            private global::System.Data.DataColumn columnlngStaffNoLength;
            
            private global::System.Data.DataColumn columnlngCalculationType;
            
            private global::System.Data.DataColumn columndblRounding;
            
            private global::System.Data.DataColumn columnblnPayifNoHours;
            
            private global::System.Data.DataColumn columnblnSinglePayslipPerPage;
            
            private global::System.Data.DataColumn columnblnForenamesOnPayslip;
            
            private global::System.Data.DataColumn columnblnShowPayMethod;
            
            private global::System.Data.DataColumn columnblnPrintZeroNetPay;
            
            private global::System.Data.DataColumn columnblnPrintSecurityPayslipBoxes;
            
            private global::System.Data.DataColumn columnblnPrintSalutation;
            
            private global::System.Data.DataColumn columnblnSuppressTitles;
            
            private global::System.Data.DataColumn columnblnShowHolidayPay;
            
            private global::System.Data.DataColumn columnblnShowHolidayCredits;
            
            private global::System.Data.DataColumn columnblnShowEmployersPension;
            
            private global::System.Data.DataColumn columnblnPageThrowSections;
            
            private global::System.Data.DataColumn columnblnSupressSupercededP11;
            
            private global::System.Data.DataColumn columnblnSuppressTitleShading;
            
            private global::System.Data.DataColumn columnblnShowEeCostIRRem;
            
            private global::System.Data.DataColumn columnblnShowAddressOnPayrollLabels;
            
            private global::System.Data.DataColumn columnblnCalcAuditNINetRebate;
            
            private global::System.Data.DataColumn columnstrGLCode;
            
            private global::System.Data.DataColumn columnlngGLCodeCompanyLength;
            
            private global::System.Data.DataColumn columnlngGLCodeDivisionLength;
            
            private global::System.Data.DataColumn columnlngGLCodeDepartmentLength;
            
            private global::System.Data.DataColumn columnlngGLCodeLocationLength;
            
            private global::System.Data.DataColumn columnlngGLCodeEventLength;
            
            private global::System.Data.DataColumn columnlngGLCodeCompanyPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeDivisionPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeDepartmentPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeLocationPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeEventPosition;
            
            private global::System.Data.DataColumn columndtmFirstWeeklyPayslipDate;
            
            private global::System.Data.DataColumn columndtmFirstWeeklyPayPeriodEndDate;
            
            private global::System.Data.DataColumn columndtmFirstTwoWeeklyPayslipDate;
            
            private global::System.Data.DataColumn columndtmFirstTwoWeeklyPayPeriodEndDate;
            
            private global::System.Data.DataColumn columndtmFirstFourWeeklyPayslipDate;
            
            private global::System.Data.DataColumn columndtmFirstFourWeeklyPayPeriodEndDate;
            
            private global::System.Data.DataColumn columndtmFirstMonthlyPayslipDate;
            
            private global::System.Data.DataColumn columndtmFirstMonthlyPayPeriodEndDate;
            
            private global::System.Data.DataColumn columnlngFKTaxDistrict;
            
            private global::System.Data.DataColumn columnstrCompanyGLCode;
            
            private global::System.Data.DataColumn columnlngDateOfEachMonth;
            
            private global::System.Data.DataColumn columnlngWeekNumberOfMonth;
            
            private global::System.Data.DataColumn columnlngDayOfWeek;
            
            private global::System.Data.DataColumn columnblnCHAPSAdviceIndicator;
            
            private global::System.Data.DataColumn columnblnYTDIRRem;
            
            private global::System.Data.DataColumn columnblnWindowedOHPZ1;
            
            private global::System.Data.DataColumn columnblnBACSListDates;
            
            private global::System.Data.DataColumn columnblnShowERNI;
            
            private global::System.Data.DataColumn columnlngBasicPayAdjustment;
            
            private global::System.Data.DataColumn columnblnThreePartP45Stat;
            
            private global::System.Data.DataColumn columnblnExcludeOnHold;
            
            private global::System.Data.DataColumn columnblnDEOFormat;
            
            private global::System.Data.DataColumn columnblnEmailPayslipToEmp;
            
            private global::System.Data.DataColumn columnblnSalaried;
            
            private global::System.Data.DataColumn columnblnIrregularPayment;
            
            private global::System.Data.DataColumn columnstrNormalHoursWorked;
            
            private global::System.Data.DataColumn columnblnHolidayHours;
            
            private global::System.Data.DataColumn columndblHolsAllowance;
            
            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;
            
            private global::System.Data.DataColumn columndblPayRate;
            
            private global::System.Data.DataColumn columndblStdHours;
            
            private global::System.Data.DataColumn columnlngFKLUPensionSchemeType;
            
            private global::System.Data.DataColumn columnblnFreeOfTaxPayments;
            
            private global::System.Data.DataColumn columnblnExpensesorBenefits;
            
            private global::System.Data.DataColumn columnblnEmpOutOfUK;
            
            private global::System.Data.DataColumn columnblnEmpPaidtoThirdParty;
            
            private global::System.Data.DataColumn columnblnServicePayments;
            
            private global::System.Data.DataColumn columnblnP11DDue;
            
            private global::System.Data.DataColumn columnlngFKLUNICode;
            
            private global::System.Data.DataColumn columnblnHMRCPaymentQuarterly;
            
            private global::System.Data.DataColumn columnstrQuarterlyRptTextPayDirect;
            
            private global::System.Data.DataColumn columnstrQuarterlyRptTextNotPD;
            
            private global::System.Data.DataColumn columnblnPayDirect;
            
            private global::System.Data.DataColumn columnlngWeeklyPostponement;
            
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponement;
            
            private global::System.Data.DataColumn columnlngFourWeeklyPostponement;
            
            private global::System.Data.DataColumn columnlngMonthlyPostponement;
            
            private global::System.Data.DataColumn columnlngAnnualTaxMonth;
            
            private global::System.Data.DataColumn columnlngHMRCPayment;
            
            private global::System.Data.DataColumn columnblnOnePageCalcAuditReport;
            
            private global::System.Data.DataColumn columnlngFKSection;
            
            private global::System.Data.DataColumn columnlngEffectiveDateOption;
            
            private global::System.Data.DataColumn columnstrEmailSubject;
            
            private global::System.Data.DataColumn columnstrEmailMessage;
            
            private global::System.Data.DataColumn columnstrCompanyEmailSubject;
            
            private global::System.Data.DataColumn columnstrCompanyEmailMessage;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentLetter;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentInsert;
            
            private global::System.Data.DataColumn columnstrNonEnrolmentLetter;
            
            private global::System.Data.DataColumn columnstrPostponementLetter;
            
            private global::System.Data.DataColumn columnlngenmMonthlyPayslipDateSetting;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnlngPKDefaultCompany = base.Columns["lngPKDefaultCompany"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngFKLUBACSFileFormat = base.Columns["lngFKLUBACSFileFormat"];
                this.columnlngFKLUCHAPSFileFormat = base.Columns["lngFKLUCHAPSFileFormat"];
                this.columnlngFKContact = base.Columns["lngFKContact"];
                this.columnlngFKPayslipReport = base.Columns["lngFKPayslipReport"];
                this.columnstrTaxDistrict = base.Columns["strTaxDistrict"];
                this.columnstrAccountOffice = base.Columns["strAccountOffice"];
                this.columnblnShowBACSHeader = base.Columns["blnShowBACSHeader"];
                this.columnlngNICMethod = base.Columns["lngNICMethod"];
                this.columnblnSERelief = base.Columns["blnSERelief"];
                this.columnlngSchemeType = base.Columns["lngSchemeType"];
                this.columnblnDisplayForenames = base.Columns["blnDisplayForenames"];
                this.columnlngStaffNoLength = base.Columns["lngStaffNoLength"];
                this.columnlngCalculationType = base.Columns["lngCalculationType"];
                this.columndblRounding = base.Columns["dblRounding"];
                this.columnblnPayifNoHours = base.Columns["blnPayifNoHours"];
                this.columnblnSinglePayslipPerPage = base.Columns["blnSinglePayslipPerPage"];
                this.columnblnForenamesOnPayslip = base.Columns["blnForenamesOnPayslip"];
                this.columnblnShowPayMethod = base.Columns["blnShowPayMethod"];
                this.columnblnPrintZeroNetPay = base.Columns["blnPrintZeroNetPay"];
                this.columnblnPrintSecurityPayslipBoxes = base.Columns["blnPrintSecurityPayslipBoxes"];
                this.columnblnPrintSalutation = base.Columns["blnPrintSalutation"];
                this.columnblnSuppressTitles = base.Columns["blnSuppressTitles"];
                this.columnblnShowHolidayPay = base.Columns["blnShowHolidayPay"];
                this.columnblnShowHolidayCredits = base.Columns["blnShowHolidayCredits"];
                this.columnblnShowEmployersPension = base.Columns["blnShowEmployersPension"];
                this.columnblnPageThrowSections = base.Columns["blnPageThrowSections"];
                this.columnblnSupressSupercededP11 = base.Columns["blnSupressSupercededP11"];
                this.columnblnSuppressTitleShading = base.Columns["blnSuppressTitleShading"];
                this.columnblnShowEeCostIRRem = base.Columns["blnShowEeCostIRRem"];
                this.columnblnShowAddressOnPayrollLabels = base.Columns["blnShowAddressOnPayrollLabels"];
                this.columnblnCalcAuditNINetRebate = base.Columns["blnCalcAuditNINetRebate"];
                this.columnstrGLCode = base.Columns["strGLCode"];
                this.columnlngGLCodeCompanyLength = base.Columns["lngGLCodeCompanyLength"];
                this.columnlngGLCodeDivisionLength = base.Columns["lngGLCodeDivisionLength"];
                this.columnlngGLCodeDepartmentLength = base.Columns["lngGLCodeDepartmentLength"];
                this.columnlngGLCodeLocationLength = base.Columns["lngGLCodeLocationLength"];
                this.columnlngGLCodeEventLength = base.Columns["lngGLCodeEventLength"];
                this.columnlngGLCodeCompanyPosition = base.Columns["lngGLCodeCompanyPosition"];
                this.columnlngGLCodeDivisionPosition = base.Columns["lngGLCodeDivisionPosition"];
                this.columnlngGLCodeDepartmentPosition = base.Columns["lngGLCodeDepartmentPosition"];
                this.columnlngGLCodeLocationPosition = base.Columns["lngGLCodeLocationPosition"];
                this.columnlngGLCodeEventPosition = base.Columns["lngGLCodeEventPosition"];
                this.columndtmFirstWeeklyPayslipDate = base.Columns["dtmFirstWeeklyPayslipDate"];
                this.columndtmFirstWeeklyPayPeriodEndDate = base.Columns["dtmFirstWeeklyPayPeriodEndDate"];
                this.columndtmFirstTwoWeeklyPayslipDate = base.Columns["dtmFirstTwoWeeklyPayslipDate"];
                this.columndtmFirstTwoWeeklyPayPeriodEndDate = base.Columns["dtmFirstTwoWeeklyPayPeriodEndDate"];
                this.columndtmFirstFourWeeklyPayslipDate = base.Columns["dtmFirstFourWeeklyPayslipDate"];
                this.columndtmFirstFourWeeklyPayPeriodEndDate = base.Columns["dtmFirstFourWeeklyPayPeriodEndDate"];
                this.columndtmFirstMonthlyPayslipDate = base.Columns["dtmFirstMonthlyPayslipDate"];
                this.columndtmFirstMonthlyPayPeriodEndDate = base.Columns["dtmFirstMonthlyPayPeriodEndDate"];
                this.columnlngFKTaxDistrict = base.Columns["lngFKTaxDistrict"];
                this.columnstrCompanyGLCode = base.Columns["strCompanyGLCode"];
                this.columnlngDateOfEachMonth = base.Columns["lngDateOfEachMonth"];
                this.columnlngWeekNumberOfMonth = base.Columns["lngWeekNumberOfMonth"];
                this.columnlngDayOfWeek = base.Columns["lngDayOfWeek"];
                this.columnblnCHAPSAdviceIndicator = base.Columns["blnCHAPSAdviceIndicator"];
                this.columnblnYTDIRRem = base.Columns["blnYTDIRRem"];
                this.columnblnWindowedOHPZ1 = base.Columns["blnWindowedOHPZ1"];
                this.columnblnBACSListDates = base.Columns["blnBACSListDates"];
                this.columnblnShowERNI = base.Columns["blnShowERNI"];
                this.columnlngBasicPayAdjustment = base.Columns["lngBasicPayAdjustment"];
                this.columnblnThreePartP45Stat = base.Columns["blnThreePartP45Stat"];
                this.columnblnExcludeOnHold = base.Columns["blnExcludeOnHold"];
                this.columnblnDEOFormat = base.Columns["blnDEOFormat"];
                this.columnblnEmailPayslipToEmp = base.Columns["blnEmailPayslipToEmp"];
                this.columnblnSalaried = base.Columns["blnSalaried"];
                this.columnblnIrregularPayment = base.Columns["blnIrregularPayment"];
                this.columnstrNormalHoursWorked = base.Columns["strNormalHoursWorked"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndblHolsAllowance = base.Columns["dblHolsAllowance"];
                this.columnlngFKLUPaymentMethod = base.Columns["lngFKLUPaymentMethod"];
                this.columndblPayRate = base.Columns["dblPayRate"];
                this.columndblStdHours = base.Columns["dblStdHours"];
                this.columnlngFKLUPensionSchemeType = base.Columns["lngFKLUPensionSchemeType"];
                this.columnblnFreeOfTaxPayments = base.Columns["blnFreeOfTaxPayments"];
                this.columnblnExpensesorBenefits = base.Columns["blnExpensesorBenefits"];
                this.columnblnEmpOutOfUK = base.Columns["blnEmpOutOfUK"];
                this.columnblnEmpPaidtoThirdParty = base.Columns["blnEmpPaidtoThirdParty"];
                this.columnblnServicePayments = base.Columns["blnServicePayments"];
                this.columnblnP11DDue = base.Columns["blnP11DDue"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columnblnHMRCPaymentQuarterly = base.Columns["blnHMRCPaymentQuarterly"];
                this.columnstrQuarterlyRptTextPayDirect = base.Columns["strQuarterlyRptTextPayDirect"];
                this.columnstrQuarterlyRptTextNotPD = base.Columns["strQuarterlyRptTextNotPD"];
                this.columnblnPayDirect = base.Columns["blnPayDirect"];
                this.columnlngWeeklyPostponement = base.Columns["lngWeeklyPostponement"];
                this.columnlngTwoWeeklyPostponement = base.Columns["lngTwoWeeklyPostponement"];
                this.columnlngFourWeeklyPostponement = base.Columns["lngFourWeeklyPostponement"];
                this.columnlngMonthlyPostponement = base.Columns["lngMonthlyPostponement"];
                this.columnlngAnnualTaxMonth = base.Columns["lngAnnualTaxMonth"];
                this.columnlngHMRCPayment = base.Columns["lngHMRCPayment"];
                this.columnblnOnePageCalcAuditReport = base.Columns["blnOnePageCalcAuditReport"];
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnlngEffectiveDateOption = base.Columns["lngEffectiveDateOption"];
                this.columnstrEmailSubject = base.Columns["strEmailSubject"];
                this.columnstrEmailMessage = base.Columns["strEmailMessage"];
                this.columnstrCompanyEmailSubject = base.Columns["strCompanyEmailSubject"];
                this.columnstrCompanyEmailMessage = base.Columns["strCompanyEmailMessage"];
                this.columnstrAutoEnrolmentLetter = base.Columns["strAutoEnrolmentLetter"];
                this.columnstrAutoEnrolmentInsert = base.Columns["strAutoEnrolmentInsert"];
                this.columnstrNonEnrolmentLetter = base.Columns["strNonEnrolmentLetter"];
                this.columnstrPostponementLetter = base.Columns["strPostponementLetter"];
                this.columnlngenmMonthlyPayslipDateSetting = base.Columns["lngenmMonthlyPayslipDateSetting"];
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event tblDefaultCompanyRowChangeEventHandler tblDefaultCompanyRowDeleted;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void AddtblDefaultCompanyRow(tblDefaultCompanyRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblDefaultCompanyRow AddtblDefaultCompanyRow(
                        int lngFKBankAccount, 
                        int lngFKLUPayFrequency, 
                        int lngFKLUBACSFileFormat, 
                        int lngFKLUCHAPSFileFormat, 
                        int lngFKContact, 
                        int lngFKPayslipReport, 
                        string strTaxDistrict, 
                        string strAccountOffice, 
                        bool blnShowBACSHeader, 
                        int lngNICMethod, 
                        bool blnSERelief, 
                        int lngSchemeType, 
                        bool blnDisplayForenames, 
                        int lngStaffNoLength, 
                        int lngCalculationType, 
                        double dblRounding, 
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
                        int lngGLCodeCompanyLength, 
                        int lngGLCodeDivisionLength, 
                        int lngGLCodeDepartmentLength, 
                        int lngGLCodeLocationLength, 
                        int lngGLCodeEventLength, 
                        int lngGLCodeCompanyPosition, 
                        int lngGLCodeDivisionPosition, 
                        int lngGLCodeDepartmentPosition, 
                        int lngGLCodeLocationPosition, 
                        int lngGLCodeEventPosition, 
                        global::System.DateTime dtmFirstWeeklyPayslipDate, 
                        global::System.DateTime dtmFirstWeeklyPayPeriodEndDate, 
                        global::System.DateTime dtmFirstTwoWeeklyPayslipDate, 
                        global::System.DateTime dtmFirstTwoWeeklyPayPeriodEndDate, 
                        global::System.DateTime dtmFirstFourWeeklyPayslipDate, 
                        global::System.DateTime dtmFirstFourWeeklyPayPeriodEndDate, 
                        global::System.DateTime dtmFirstMonthlyPayslipDate, 
                        global::System.DateTime dtmFirstMonthlyPayPeriodEndDate, 
                        int lngFKTaxDistrict, 
                        string strCompanyGLCode, 
                        int lngDateOfEachMonth, 
                        int lngWeekNumberOfMonth, 
                        int lngDayOfWeek, 
                        bool blnCHAPSAdviceIndicator, 
                        bool blnYTDIRRem, 
                        bool blnWindowedOHPZ1, 
                        bool blnBACSListDates, 
                        bool blnShowERNI, 
                        int lngBasicPayAdjustment, 
                        bool blnThreePartP45Stat, 
                        bool blnExcludeOnHold, 
                        bool blnDEOFormat, 
                        bool blnEmailPayslipToEmp, 
                        bool blnSalaried, 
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
                tblDefaultCompanyRow rowtblDefaultCompanyRow = ((tblDefaultCompanyRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        null,
                        lngFKBankAccount,
                        lngFKLUPayFrequency,
                        lngFKLUBACSFileFormat,
                        lngFKLUCHAPSFileFormat,
                        lngFKContact,
                        lngFKPayslipReport,
                        strTaxDistrict,
                        strAccountOffice,
                        blnShowBACSHeader,
                        lngNICMethod,
                        blnSERelief,
                        lngSchemeType,
                        blnDisplayForenames,
                        lngStaffNoLength,
                        lngCalculationType,
                        dblRounding,
                        blnPayifNoHours,
                        blnSinglePayslipPerPage,
                        blnForenamesOnPayslip,
                        blnShowPayMethod,
                        blnPrintZeroNetPay,
                        blnPrintSecurityPayslipBoxes,
                        blnPrintSalutation,
                        blnSuppressTitles,
                        blnShowHolidayPay,
                        blnShowHolidayCredits,
                        blnShowEmployersPension,
                        blnPageThrowSections,
                        blnSupressSupercededP11,
                        blnSuppressTitleShading,
                        blnShowEeCostIRRem,
                        blnShowAddressOnPayrollLabels,
                        blnCalcAuditNINetRebate,
                        strGLCode,
                        lngGLCodeCompanyLength,
                        lngGLCodeDivisionLength,
                        lngGLCodeDepartmentLength,
                        lngGLCodeLocationLength,
                        lngGLCodeEventLength,
                        lngGLCodeCompanyPosition,
                        lngGLCodeDivisionPosition,
                        lngGLCodeDepartmentPosition,
                        lngGLCodeLocationPosition,
                        lngGLCodeEventPosition,
                        dtmFirstWeeklyPayslipDate,
                        dtmFirstWeeklyPayPeriodEndDate,
                        dtmFirstTwoWeeklyPayslipDate,
                        dtmFirstTwoWeeklyPayPeriodEndDate,
                        dtmFirstFourWeeklyPayslipDate,
                        dtmFirstFourWeeklyPayPeriodEndDate,
                        dtmFirstMonthlyPayslipDate,
                        dtmFirstMonthlyPayPeriodEndDate,
                        lngFKTaxDistrict,
                        strCompanyGLCode,
                        lngDateOfEachMonth,
                        lngWeekNumberOfMonth,
                        lngDayOfWeek,
                        blnCHAPSAdviceIndicator,
                        blnYTDIRRem,
                        blnWindowedOHPZ1,
                        blnBACSListDates,
                        blnShowERNI,
                        lngBasicPayAdjustment,
                        blnThreePartP45Stat,
                        blnExcludeOnHold,
                        blnDEOFormat,
                        blnEmailPayslipToEmp,
                        blnSalaried,
                        blnIrregularPayment,
                        strNormalHoursWorked,
                        blnHolidayHours,
                        dblHolsAllowance,
                        lngFKLUPaymentMethod,
                        dblPayRate,
                        dblStdHours,
                        lngFKLUPensionSchemeType,
                        blnFreeOfTaxPayments,
                        blnExpensesorBenefits,
                        blnEmpOutOfUK,
                        blnEmpPaidtoThirdParty,
                        blnServicePayments,
                        blnP11DDue,
                        lngFKLUNICode,
                        blnHMRCPaymentQuarterly,
                        strQuarterlyRptTextPayDirect,
                        strQuarterlyRptTextNotPD,
                        blnPayDirect,
                        lngWeeklyPostponement,
                        lngTwoWeeklyPostponement,
                        lngFourWeeklyPostponement,
                        lngMonthlyPostponement,
                        lngAnnualTaxMonth,
                        lngHMRCPayment,
                        blnOnePageCalcAuditReport,
                        lngFKSection,
                        lngEffectiveDateOption,
                        strEmailSubject,
                        strEmailMessage,
                        strCompanyEmailSubject,
                        strCompanyEmailMessage,
                        strAutoEnrolmentLetter,
                        strAutoEnrolmentInsert,
                        strNonEnrolmentLetter,
                        strPostponementLetter,
                        lngenmMonthlyPayslipDateSetting};
                rowtblDefaultCompanyRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowtblDefaultCompanyRow);
                return rowtblDefaultCompanyRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblDefaultCompanyRow FindBylngPKDefaultCompany(int lngPKDefaultCompany) {
                return ((tblDefaultCompanyRow)(this.Rows.Find(new object[] {
                            lngPKDefaultCompany})));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                tblDefaultCompanyDataTable cln = ((tblDefaultCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new tblDefaultCompanyDataTable();
            }
        }
    }
}

#pragma warning restore 1591
