namespace DORVAVO.Datasets.Extended {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPapdis : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPapdisDataTable : global::System.Data.TypedTableBase<vwPapdisRow> {
            
            private global::System.Data.DataColumn columnlngPKCompany;
            
            private global::System.Data.DataColumn columnlngPKLUTitle;
            
            private global::System.Data.DataColumn columnlngPKEmployeePensionFund;
            
            private global::System.Data.DataColumn columnlngPKPensionFund;
            
            private global::System.Data.DataColumn columnlngPKAEGroup;
            
            private global::System.Data.DataColumn columnlngPKPayPensionFund;
            
            private global::System.Data.DataColumn columnlngPKPay;
            
            private global::System.Data.DataColumn columnlngPKEmployee;
            
            private global::System.Data.DataColumn columnlngPKAutoEnrolHistory;
            
            private global::System.Data.DataColumn columnlngPKLUPayrollStatus;
            
            private global::System.Data.DataColumn columnlngPKPaymentSource;
            
            private global::System.Data.DataColumn columnlngPKLUPayFrequency;
            
            private global::System.Data.DataColumn columnlngPKBeneficiaryType;
            
            private global::System.Data.DataColumn columnlngPKBeneficiary;
            
            private global::System.Data.DataColumn columnstrBeneficiary;
            
            private global::System.Data.DataColumn columndtmDutyStart;
            
            private global::System.Data.DataColumn columndtmThreeYearAnniversary;
            
            private global::System.Data.DataColumn columnblnPRPalignedToTaxperiod;
            
            private global::System.Data.DataColumn columnstrTitle;
            
            private global::System.Data.DataColumn columnstrForenames;
            
            private global::System.Data.DataColumn columnstrSurname;
            
            private global::System.Data.DataColumn columnstrStaffNo;
            
            private global::System.Data.DataColumn columnstrNINumber;
            
            private global::System.Data.DataColumn columnstrIRPRNumber;
            
            private global::System.Data.DataColumn columndtmDOB;
            
            private global::System.Data.DataColumn columnlngGender;
            
            private global::System.Data.DataColumn columnstrAddress1;
            
            private global::System.Data.DataColumn columnstrAddress2;
            
            private global::System.Data.DataColumn columnstrAddress3;
            
            private global::System.Data.DataColumn columnstrAddress4;
            
            private global::System.Data.DataColumn columnstrPostcode;
            
            private global::System.Data.DataColumn columndtmLeaveDate;
            
            private global::System.Data.DataColumn columndtmJobholderOptOut;
            
            private global::System.Data.DataColumn columnstrAEGroup;
            
            private global::System.Data.DataColumn columnlngTaxWM;
            
            private global::System.Data.DataColumn columnlngPayWM;
            
            private global::System.Data.DataColumn columndtmPayDate;
            
            private global::System.Data.DataColumn columnstrPayFrequency;
            
            private global::System.Data.DataColumn columnstrPayrollStatus;
            
            private global::System.Data.DataColumn columnstrForeignCountry;
            
            private global::System.Data.DataColumn columnstrEmailAddress;
            
            private global::System.Data.DataColumn columndtmJoinDate;
            
            private global::System.Data.DataColumn columnlngAECategory;
            
            private global::System.Data.DataColumn columnlngAutoEnrolType;
            
            private global::System.Data.DataColumn columndtmTypeDate;
            
            private global::System.Data.DataColumn columndtmPertinentDate;
            
            private global::System.Data.DataColumn columnlngenmLetterStatus;
            
            private global::System.Data.DataColumn columndtmWorkerPostponeDate;
            
            private global::System.Data.DataColumn columndtmEJPostponementDate;
            
            private global::System.Data.DataColumn columnstrOptoutRef;
            
            private global::System.Data.DataColumn columndblMPEE;
            
            private global::System.Data.DataColumn columndblMPER;
            
            private global::System.Data.DataColumn columndblEePercent;
            
            private global::System.Data.DataColumn columndblErPercent;
            
            private global::System.Data.DataColumn columndblEmpAVCValue;
            
            private global::System.Data.DataColumn columndblEEPerAVCValue;
            
            private global::System.Data.DataColumn columndblEePensionablePay;
            
            private global::System.Data.DataColumn columnblnSalaryExchange;
            
            private global::System.Data.DataColumn columnstrBeneficiaryType;
            
            private global::System.Data.DataColumn columnblnAEPension;
            
            private global::System.Data.DataColumn columnblnNetPayArrangement;
            
            private global::System.Data.DataColumn columnlngenmPRPDefinition;
            
            private global::System.Data.DataColumn columndtmPRPStartDate;
            
            private global::System.Data.DataColumn columndtmPRPEndDate;
            
            private global::System.Data.DataColumn columnstrSchemeRef;
            
            private global::System.Data.DataColumn columndblQualifyingEarnings;
            
            private global::System.Data.DataColumn columnblnSalaried;
            
            private global::System.Data.DataColumn columndblPayRate;
            
            private global::System.Data.DataColumn columndblStdHours;
            
            private global::System.Data.DataColumn columndblSalary;
            
            private global::System.Data.DataColumn columnblnEmpInQualifyingSchemePriorToStaging;
            
            private global::System.Data.DataColumn columnblnExludedFromAE;
            
            private global::System.Data.DataColumn columndtmPensionEndDate;
            
            private global::System.Data.DataColumn columnlngMaritalStatus;
            
            private global::System.Data.DataColumn columnstrEmployeeSchemeRef;
            
            private global::System.Data.DataColumn columnlngLastTaxWM;
            
            private global::System.Data.DataColumn columnstrEmployeePayFrequency;
            
            private global::System.Data.DataColumn columnstrPaymentSource;
            
            private global::System.Data.DataColumn columnlngenmPayPeriodPRPType;
            
            private global::System.Data.DataColumn columnlngenmSubmissionStatus;
            
            private global::System.Data.DataColumn columndtmSubmissionSent;
            
            private global::System.Data.DataColumn columnlngenmSubmissionMethod;
            
            private global::System.Data.DataColumn columnlngenmContributionSubmissionStatus;
            
            private global::System.Data.DataColumn columnlngenmContributionSubmissionMethod;
            
            private global::System.Data.DataColumn columndtmUpdateContributionSubmissionsSent;
            
            private global::System.Data.DataColumn columnblnActiveAEPension;
            
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            
            private global::System.Data.DataColumn columnlngPKPensionFundEmployee;
            
            private global::System.Data.DataColumn columnlngPKLUPayFrequencyEmployee;
            
            private global::System.Data.DataColumn columnblnNoPostponement;
            
            private global::System.Data.DataColumn columnlngenmEmployeeReferenceTypeForComms;
            
            private global::System.Data.DataColumn columnstrPayrollId;
            
            private global::System.Data.DataColumn columnblnLeaverSubmittedToPensionSync;
            
            private global::System.Data.DataColumn columnlngOptOutViaAPI;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPapdisRow AddvwPapdisRow(int lngPKCompany, int lngPKLUTitle, int lngPKEmployeePensionFund, int lngPKPensionFund, int lngPKAEGroup, int lngPKPayPensionFund, int lngPKPay, int lngPKEmployee, int lngPKAutoEnrolHistory, int lngPKLUPayrollStatus, int lngPKPaymentSource, int lngPKLUPayFrequency, int lngPKBeneficiaryType, int lngPKBeneficiary, string strBeneficiary, System.DateTime dtmDutyStart, System.DateTime dtmThreeYearAnniversary, bool blnPRPalignedToTaxperiod, string strTitle, string strForenames, string strSurname, string strStaffNo, string strNINumber, string strIRPRNumber, System.DateTime dtmDOB, int lngGender, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, System.DateTime dtmLeaveDate, System.DateTime dtmJobholderOptOut, string strAEGroup, int lngTaxWM, int lngPayWM, System.DateTime dtmPayDate, string strPayFrequency, string strPayrollStatus, string strForeignCountry, string strEmailAddress, System.DateTime dtmJoinDate, int lngAECategory, int lngAutoEnrolType, System.DateTime dtmTypeDate, System.DateTime dtmPertinentDate, int lngenmLetterStatus, System.DateTime dtmWorkerPostponeDate, System.DateTime dtmEJPostponementDate, string strOptoutRef, double dblMPEE, double dblMPER, double dblEePercent, double dblErPercent, double dblEmpAVCValue, double dblEEPerAVCValue, double dblEePensionablePay, bool blnSalaryExchange, string strBeneficiaryType, bool blnAEPension, bool blnNetPayArrangement, int lngenmPRPDefinition, System.DateTime dtmPRPStartDate, System.DateTime dtmPRPEndDate, string strSchemeRef, double dblQualifyingEarnings, bool blnSalaried, double dblPayRate, double dblStdHours, double dblSalary, bool blnEmpInQualifyingSchemePriorToStaging, bool blnExludedFromAE, System.DateTime dtmPensionEndDate, int lngMaritalStatus, string strEmployeeSchemeRef, int lngLastTaxWM, string strEmployeePayFrequency, string strPaymentSource, int lngenmPayPeriodPRPType, int lngenmSubmissionStatus, System.DateTime dtmSubmissionSent, int lngenmSubmissionMethod, int lngenmContributionSubmissionStatus, int lngenmContributionSubmissionMethod, System.DateTime dtmUpdateContributionSubmissionsSent, bool blnActiveAEPension, int lngFKBeneficiary, int lngPKPensionFundEmployee, int lngPKLUPayFrequencyEmployee, bool blnNoPostponement, int lngenmEmployeeReferenceTypeForComms, string strPayrollId, bool blnLeaverSubmittedToPensionSync, int lngOptOutViaAPI) {
                vwPapdisRow rowvwPapdisRow = ((vwPapdisRow)(this.NewRow()));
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
                        dtmLeaveDate,
                        dtmJobholderOptOut,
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
                        lngenmSubmissionStatus,
                        dtmSubmissionSent,
                        lngenmSubmissionMethod,
                        lngenmContributionSubmissionStatus,
                        lngenmContributionSubmissionMethod,
                        dtmUpdateContributionSubmissionsSent,
                        blnActiveAEPension,
                        lngFKBeneficiary,
                        lngPKPensionFundEmployee,
                        lngPKLUPayFrequencyEmployee,
                        blnNoPostponement,
                        lngenmEmployeeReferenceTypeForComms,
                        strPayrollId,
                        blnLeaverSubmittedToPensionSync,
                        lngOptOutViaAPI};
                rowvwPapdisRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowvwPapdisRow);
                return rowvwPapdisRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                vwPapdisDataTable cln = ((vwPapdisDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new vwPapdisDataTable();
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
                this.columndtmLeaveDate = base.Columns["dtmLeaveDate"];
                this.columndtmJobholderOptOut = base.Columns["dtmJobholderOptOut"];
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
                this.columnlngenmSubmissionStatus = base.Columns["lngenmSubmissionStatus"];
                this.columndtmSubmissionSent = base.Columns["dtmSubmissionSent"];
                this.columnlngenmSubmissionMethod = base.Columns["lngenmSubmissionMethod"];
                this.columnlngenmContributionSubmissionStatus = base.Columns["lngenmContributionSubmissionStatus"];
                this.columnlngenmContributionSubmissionMethod = base.Columns["lngenmContributionSubmissionMethod"];
                this.columndtmUpdateContributionSubmissionsSent = base.Columns["dtmUpdateContributionSubmissionsSent"];
                this.columnblnActiveAEPension = base.Columns["blnActiveAEPension"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columnlngPKPensionFundEmployee = base.Columns["lngPKPensionFundEmployee"];
                this.columnlngPKLUPayFrequencyEmployee = base.Columns["lngPKLUPayFrequencyEmployee"];
                this.columnblnNoPostponement = base.Columns["blnNoPostponement"];
                this.columnlngenmEmployeeReferenceTypeForComms = base.Columns["lngenmEmployeeReferenceTypeForComms"];
                this.columnstrPayrollId = base.Columns["strPayrollId"];
                this.columnblnLeaverSubmittedToPensionSync = base.Columns["blnLeaverSubmittedToPensionSync"];
                this.columnlngOptOutViaAPI = base.Columns["lngOptOutViaAPI"];
            }
        }
    }
}
