namespace DORVAVO.Datasets.Extended {
    public partial class dstxPensionExport : global::System.Data.DataSet {
        public partial class vwPensionExportDataTable : global::System.Data.TypedTableBase<vwPensionExportRow> {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPensionExportRow AddvwPensionExportRow(int lngPKCompany, int lngPKLUTitle, int lngPKEmployeePensionFund, int lngPKPensionFund, int lngPKAEGroup, int lngPKPayPensionFund, int lngPKPay, int lngPKEmployee, int lngPKAutoEnrolHistory, int lngPKLUPayrollStatus, int lngPKPaymentSource, int lngPKLUPayFrequency, int lngPKBeneficiaryType, int lngPKBeneficiary, string strBeneficiary, System.DateTime dtmDutyStart, System.DateTime dtmThreeYearAnniversary, bool blnPRPalignedToTaxperiod, string strTitle, string strForenames, string strSurname, string strStaffNo, string strNINumber, string strIRPRNumber, System.DateTime dtmDOB, int lngGender, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strPhoneNumber, System.DateTime dtmLeaveDate, System.DateTime dtmJobholderOptOut, System.DateTime dtmOptInEnrolment, string strAEGroup, int lngTaxWM, int lngPayWM, System.DateTime dtmPayDate, string strPayFrequency, string strPayrollStatus, string strForeignCountry, string strEmailAddress, System.DateTime dtmJoinDate, int lngAECategory, int lngAutoEnrolType, System.DateTime dtmTypeDate, System.DateTime dtmPertinentDate, int lngenmLetterStatus, System.DateTime dtmWorkerPostponeDate, System.DateTime dtmEJPostponementDate, string strOptoutRef, double dblMPEE, double dblMPER, double dblEePercent, double dblErPercent, double dblEmpAVCValue, double dblEEPerAVCValue, double dblEePensionablePay, bool blnSalaryExchange, string strBeneficiaryType, int blnAEPension, int blnNetPayArrangement, int lngenmPRPDefinition, System.DateTime dtmPRPStartDate, System.DateTime dtmPRPEndDate, string strSchemeRef, double dblQualifyingEarnings, bool blnSalaried, double dblPayRate, double dblStdHours, double dblSalary, bool blnEmpInQualifyingSchemePriorToStaging, bool blnExludedFromAE, System.DateTime dtmPensionEndDate, int lngMaritalStatus, string strEmployeeSchemeRef, int lngLastTaxWM, string strEmployeePayFrequency, string strPaymentSource, int lngenmPayPeriodPRPType, System.DateTime dtmAEEmployeeEligibleDate, double dblSPP, double dblSharedPL, double dblSMP, int lngPayStatus, int lngPKLUPayFrequencyEmployee, int lngPKPensionFundEmployee, bool blnActiveAEPension, System.DateTime dtmContractualEnrolment, double dblFundMPEE, double dblFundMPER, bool blnSubcontractor, bool blnAlreadyInQualifyingScheme) {
                vwPensionExportRow rowvwPensionExportRow = ((vwPensionExportRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        lngPKCompany,
                        lngPKLUTitle,
                        lngPKEmployeePensionFund,
                        lngPKPensionFund,
                        lngPKAEGroup,
                        lngPKPayPensionFund,
                        lngPKPay,
                        lngPKEmployee,
                        lngPKAutoEnrolHistory,
                        lngPKLUPayrollStatus,
                        lngPKPaymentSource,
                        lngPKLUPayFrequency,
                        lngPKBeneficiaryType,
                        lngPKBeneficiary,
                        strBeneficiary,
                        dtmDutyStart,
                        dtmThreeYearAnniversary,
                        blnPRPalignedToTaxperiod,
                        strTitle,
                        strForenames,
                        strSurname,
                        strStaffNo,
                        strNINumber,
                        strIRPRNumber,
                        dtmDOB,
                        lngGender,
                        strAddress1,
                        strAddress2,
                        strAddress3,
                        strAddress4,
                        strPostcode,
                        strPhoneNumber,
                        dtmLeaveDate,
                        dtmJobholderOptOut,
                        dtmOptInEnrolment,
                        strAEGroup,
                        lngTaxWM,
                        lngPayWM,
                        dtmPayDate,
                        strPayFrequency,
                        strPayrollStatus,
                        strForeignCountry,
                        strEmailAddress,
                        dtmJoinDate,
                        lngAECategory,
                        lngAutoEnrolType,
                        dtmTypeDate,
                        dtmPertinentDate,
                        lngenmLetterStatus,
                        dtmWorkerPostponeDate,
                        dtmEJPostponementDate,
                        strOptoutRef,
                        dblMPEE,
                        dblMPER,
                        dblEePercent,
                        dblErPercent,
                        dblEmpAVCValue,
                        dblEEPerAVCValue,
                        dblEePensionablePay,
                        blnSalaryExchange,
                        strBeneficiaryType,
                        blnAEPension,
                        blnNetPayArrangement,
                        lngenmPRPDefinition,
                        dtmPRPStartDate,
                        dtmPRPEndDate,
                        strSchemeRef,
                        dblQualifyingEarnings,
                        blnSalaried,
                        dblPayRate,
                        dblStdHours,
                        dblSalary,
                        blnEmpInQualifyingSchemePriorToStaging,
                        blnExludedFromAE,
                        dtmPensionEndDate,
                        lngMaritalStatus,
                        strEmployeeSchemeRef,
                        lngLastTaxWM,
                        strEmployeePayFrequency,
                        strPaymentSource,
                        lngenmPayPeriodPRPType,
                        dtmAEEmployeeEligibleDate,
                        dblSPP,
                        dblSharedPL,
                        dblSMP,
                        lngPayStatus,
                        lngPKLUPayFrequencyEmployee,
                        lngPKPensionFundEmployee,
                        blnActiveAEPension,
                        dtmContractualEnrolment,
                        dblFundMPEE,
                        dblFundMPER,
                        blnSubcontractor,
                        blnAlreadyInQualifyingScheme};
                rowvwPensionExportRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowvwPensionExportRow);
                return rowvwPensionExportRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                vwPensionExportDataTable cln = ((vwPensionExportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new vwPensionExportDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngPKLUTitle = base.Columns["lngPKLUTitle"];
                this.columnlngPKEmployeePensionFund = base.Columns["lngPKEmployeePensionFund"];
                this.columnlngPKPensionFund = base.Columns["lngPKPensionFund"];
                this.columnlngPKAEGroup = base.Columns["lngPKAEGroup"];
                this.columnlngPKPayPensionFund = base.Columns["lngPKPayPensionFund"];
                this.columnlngPKPay = base.Columns["lngPKPay"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
                this.columnlngPKAutoEnrolHistory = base.Columns["lngPKAutoEnrolHistory"];
                this.columnlngPKLUPayrollStatus = base.Columns["lngPKLUPayrollStatus"];
                this.columnlngPKPaymentSource = base.Columns["lngPKPaymentSource"];
                this.columnlngPKLUPayFrequency = base.Columns["lngPKLUPayFrequency"];
                this.columnlngPKBeneficiaryType = base.Columns["lngPKBeneficiaryType"];
                this.columnlngPKBeneficiary = base.Columns["lngPKBeneficiary"];
                this.columnstrBeneficiary = base.Columns["strBeneficiary"];
                this.columndtmDutyStart = base.Columns["dtmDutyStart"];
                this.columndtmThreeYearAnniversary = base.Columns["dtmThreeYearAnniversary"];
                this.columnblnPRPalignedToTaxperiod = base.Columns["blnPRPalignedToTaxperiod"];
                this.columnstrTitle = base.Columns["strTitle"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnstrIRPRNumber = base.Columns["strIRPRNumber"];
                this.columndtmDOB = base.Columns["dtmDOB"];
                this.columnlngGender = base.Columns["lngGender"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columndtmLeaveDate = base.Columns["dtmLeaveDate"];
                this.columndtmJobholderOptOut = base.Columns["dtmJobholderOptOut"];
                this.columndtmOptInEnrolment = base.Columns["dtmOptInEnrolment"];
                this.columnstrAEGroup = base.Columns["strAEGroup"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnstrPayrollStatus = base.Columns["strPayrollStatus"];
                this.columnstrForeignCountry = base.Columns["strForeignCountry"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columndtmJoinDate = base.Columns["dtmJoinDate"];
                this.columnlngAECategory = base.Columns["lngAECategory"];
                this.columnlngAutoEnrolType = base.Columns["lngAutoEnrolType"];
                this.columndtmTypeDate = base.Columns["dtmTypeDate"];
                this.columndtmPertinentDate = base.Columns["dtmPertinentDate"];
                this.columnlngenmLetterStatus = base.Columns["lngenmLetterStatus"];
                this.columndtmWorkerPostponeDate = base.Columns["dtmWorkerPostponeDate"];
                this.columndtmEJPostponementDate = base.Columns["dtmEJPostponementDate"];
                this.columnstrOptoutRef = base.Columns["strOptoutRef"];
                this.columndblMPEE = base.Columns["dblMPEE"];
                this.columndblMPER = base.Columns["dblMPER"];
                this.columndblEePercent = base.Columns["dblEePercent"];
                this.columndblErPercent = base.Columns["dblErPercent"];
                this.columndblEmpAVCValue = base.Columns["dblEmpAVCValue"];
                this.columndblEEPerAVCValue = base.Columns["dblEEPerAVCValue"];
                this.columndblEePensionablePay = base.Columns["dblEePensionablePay"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columnstrBeneficiaryType = base.Columns["strBeneficiaryType"];
                this.columnblnAEPension = base.Columns["blnAEPension"];
                this.columnblnNetPayArrangement = base.Columns["blnNetPayArrangement"];
                this.columnlngenmPRPDefinition = base.Columns["lngenmPRPDefinition"];
                this.columndtmPRPStartDate = base.Columns["dtmPRPStartDate"];
                this.columndtmPRPEndDate = base.Columns["dtmPRPEndDate"];
                this.columnstrSchemeRef = base.Columns["strSchemeRef"];
                this.columndblQualifyingEarnings = base.Columns["dblQualifyingEarnings"];
                this.columnblnSalaried = base.Columns["blnSalaried"];
                this.columndblPayRate = base.Columns["dblPayRate"];
                this.columndblStdHours = base.Columns["dblStdHours"];
                this.columndblSalary = base.Columns["dblSalary"];
                this.columnblnEmpInQualifyingSchemePriorToStaging = base.Columns["blnEmpInQualifyingSchemePriorToStaging"];
                this.columnblnExludedFromAE = base.Columns["blnExludedFromAE"];
                this.columndtmPensionEndDate = base.Columns["dtmPensionEndDate"];
                this.columnlngMaritalStatus = base.Columns["lngMaritalStatus"];
                this.columnstrEmployeeSchemeRef = base.Columns["strEmployeeSchemeRef"];
                this.columnlngLastTaxWM = base.Columns["lngLastTaxWM"];
                this.columnstrEmployeePayFrequency = base.Columns["strEmployeePayFrequency"];
                this.columnstrPaymentSource = base.Columns["strPaymentSource"];
                this.columnlngenmPayPeriodPRPType = base.Columns["lngenmPayPeriodPRPType"];
                this.columndtmAEEmployeeEligibleDate = base.Columns["dtmAEEmployeeEligibleDate"];
                this.columndblSPP = base.Columns["dblSPP"];
                this.columndblSharedPL = base.Columns["dblSharedPL"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columnlngPayStatus = base.Columns["lngPayStatus"];
                this.columnlngPKLUPayFrequencyEmployee = base.Columns["lngPKLUPayFrequencyEmployee"];
                this.columnlngPKPensionFundEmployee = base.Columns["lngPKPensionFundEmployee"];
                this.columnblnActiveAEPension = base.Columns["blnActiveAEPension"];
                this.columndtmContractualEnrolment = base.Columns["dtmContractualEnrolment"];
                this.columndblFundMPEE = base.Columns["dblFundMPEE"];
                this.columndblFundMPER = base.Columns["dblFundMPER"];
                this.columnblnSubcontractor = base.Columns["blnSubcontractor"];
                this.columnblnAlreadyInQualifyingScheme = base.Columns["blnAlreadyInQualifyingScheme"];
            }
        }
    }
}
