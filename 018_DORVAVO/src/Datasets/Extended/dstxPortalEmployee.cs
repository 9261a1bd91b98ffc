// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalEmployee : global::System.Data.DataSet {
        private vwPortalEmployeeDataTable tablevwPortalEmployee;

        public dstxPortalEmployee() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalEmployeeDataTable vwPortalEmployee { get { return this.tablevwPortalEmployee; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalEmployee cln = ((dstxPortalEmployee)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalEmployee = ((vwPortalEmployeeDataTable)(base.Tables["vwPortalEmployee"]));
            if ((this.tablevwPortalEmployee != null)) {
                this.tablevwPortalEmployee.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalEmployee";
            this.tablevwPortalEmployee = new vwPortalEmployeeDataTable();
            base.Tables.Add(this.tablevwPortalEmployee);
        }

        public partial class vwPortalEmployeeDataTable : global::System.Data.TypedTableBase<vwPortalEmployeeRow> {
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKBankAccount;
            private global::System.Data.DataColumn columnlngFKDivision;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnlngFKLocation;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnlngGender;
            private global::System.Data.DataColumn columnstrEmailAddress;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrPhoneNumber;
            private global::System.Data.DataColumn columnlngMaritalStatus;
            private global::System.Data.DataColumn columndtmDOB;
            private global::System.Data.DataColumn columndtmJoinDate;
            private global::System.Data.DataColumn columndtmLeaveDate;
            private global::System.Data.DataColumn columnblnDirector;
            private global::System.Data.DataColumn columndtmDirectorDate;
            private global::System.Data.DataColumn columnblnApplyDirectorNIRules;
            private global::System.Data.DataColumn columnstrCurTaxCode;
            private global::System.Data.DataColumn columnblnCumulativeTaxBasis;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columndecPayRate;
            private global::System.Data.DataColumn columnblnSalaried;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columndecStdHours;
            private global::System.Data.DataColumn columnblnStudentLoan;
            private global::System.Data.DataColumn columnblnHolidayHours;
            private global::System.Data.DataColumn columndecHolsAllowance;
            private global::System.Data.DataColumn columndecHolsTaken;
            private global::System.Data.DataColumn columndecP45GP;
            private global::System.Data.DataColumn columndecP45Tax;
            private global::System.Data.DataColumn columndecSalary;
            private global::System.Data.DataColumn columnstrIRPRNumber;
            private global::System.Data.DataColumn columndblSubContractorUTR;
            private global::System.Data.DataColumn columnstrTradingName;
            private global::System.Data.DataColumn columnstrCompanyRegistrationNumber;
            private global::System.Data.DataColumn columnstrSubcontractorVerificationNumber;
            private global::System.Data.DataColumn columnlngTaxTreatment;
            private global::System.Data.DataColumn columnstrCISCorrelationID;
            private global::System.Data.DataColumn columnstrCISStatus;
            private global::System.Data.DataColumn columnstrCISError;
            private global::System.Data.DataColumn columnlngBusinessType;
            private global::System.Data.DataColumn columndblPartnershipUTR;
            private global::System.Data.DataColumn columnstrPartnershipName;
            private global::System.Data.DataColumn columnblnSubcontractor;
            private global::System.Data.DataColumn columnstrHRVerificatioNo;
            private global::System.Data.DataColumn columnstrPhoneNumber2;
            private global::System.Data.DataColumn columnstrPassportNo;
            private global::System.Data.DataColumn columnstrForeignCountry;
            private global::System.Data.DataColumn columnblnIrregularPayment;
            private global::System.Data.DataColumn columnstrNormalHoursWorked;
            private global::System.Data.DataColumn columndtmWorkerPostponeDate;
            private global::System.Data.DataColumn columndtmJobholderOptOut;
            private global::System.Data.DataColumn columndtmOptInEnrolment;
            private global::System.Data.DataColumn columnlngAECategory;
            private global::System.Data.DataColumn columnblnExludedFromAE;
            private global::System.Data.DataColumn columnblnEmpInQualifyingSchemePriorToStaging;
            private global::System.Data.DataColumn columnblnEJTriggeredDuringQualifyingPension;
            private global::System.Data.DataColumn columndtmEmpPostponementEndDate;
            private global::System.Data.DataColumn columndtmDateEmpLastOptedOut;
            private global::System.Data.DataColumn columndtmDateEmpCeasedContribs;
            private global::System.Data.DataColumn columnblnAlreadyInQualifyingScheme;
            private global::System.Data.DataColumn columnblnActiveAEPension;
            private global::System.Data.DataColumn columnstrOptoutRef;
            private global::System.Data.DataColumn columnblnOldPayrollIDUnknown;
            private global::System.Data.DataColumn columndtmEJPostponementDate;
            private global::System.Data.DataColumn columnblnPostponementLetterReceived;
            private global::System.Data.DataColumn columndtmContractualEnrolment;
            private global::System.Data.DataColumn columnlngNOWPensionRecordType;
            private global::System.Data.DataColumn columnlngRetirementAge;
            private global::System.Data.DataColumn columndtmAESchemeJoinDate;
            private global::System.Data.DataColumn columndtmAEEmployeeEligibleDate;
            private global::System.Data.DataColumn columndecQualifyingEarnings;
            private global::System.Data.DataColumn columndtmCategorisationDate;
            private global::System.Data.DataColumn columnstrVATNumber;
            private global::System.Data.DataColumn columnlngWPKEmployee;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columnlngPKEmployee;

            public vwPortalEmployeeDataTable() {
                this.TableName = "vwPortalEmployee";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }
            public global::System.Data.DataColumn lngFKDivisionColumn { get { return this.columnlngFKDivision; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn lngFKLocationColumn { get { return this.columnlngFKLocation; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn lngGenderColumn { get { return this.columnlngGender; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn lngMaritalStatusColumn { get { return this.columnlngMaritalStatus; } }
            public global::System.Data.DataColumn dtmDOBColumn { get { return this.columndtmDOB; } }
            public global::System.Data.DataColumn dtmJoinDateColumn { get { return this.columndtmJoinDate; } }
            public global::System.Data.DataColumn dtmLeaveDateColumn { get { return this.columndtmLeaveDate; } }
            public global::System.Data.DataColumn blnDirectorColumn { get { return this.columnblnDirector; } }
            public global::System.Data.DataColumn dtmDirectorDateColumn { get { return this.columndtmDirectorDate; } }
            public global::System.Data.DataColumn blnApplyDirectorNIRulesColumn { get { return this.columnblnApplyDirectorNIRules; } }
            public global::System.Data.DataColumn strCurTaxCodeColumn { get { return this.columnstrCurTaxCode; } }
            public global::System.Data.DataColumn blnCumulativeTaxBasisColumn { get { return this.columnblnCumulativeTaxBasis; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn decPayRateColumn { get { return this.columndecPayRate; } }
            public global::System.Data.DataColumn blnSalariedColumn { get { return this.columnblnSalaried; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn decStdHoursColumn { get { return this.columndecStdHours; } }
            public global::System.Data.DataColumn blnStudentLoanColumn { get { return this.columnblnStudentLoan; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn decHolsAllowanceColumn { get { return this.columndecHolsAllowance; } }
            public global::System.Data.DataColumn decHolsTakenColumn { get { return this.columndecHolsTaken; } }
            public global::System.Data.DataColumn decP45GPColumn { get { return this.columndecP45GP; } }
            public global::System.Data.DataColumn decP45TaxColumn { get { return this.columndecP45Tax; } }
            public global::System.Data.DataColumn decSalaryColumn { get { return this.columndecSalary; } }
            public global::System.Data.DataColumn strIRPRNumberColumn { get { return this.columnstrIRPRNumber; } }
            public global::System.Data.DataColumn dblSubContractorUTRColumn { get { return this.columndblSubContractorUTR; } }
            public global::System.Data.DataColumn strTradingNameColumn { get { return this.columnstrTradingName; } }
            public global::System.Data.DataColumn strCompanyRegistrationNumberColumn { get { return this.columnstrCompanyRegistrationNumber; } }
            public global::System.Data.DataColumn strSubcontractorVerificationNumberColumn { get { return this.columnstrSubcontractorVerificationNumber; } }
            public global::System.Data.DataColumn lngTaxTreatmentColumn { get { return this.columnlngTaxTreatment; } }
            public global::System.Data.DataColumn strCISCorrelationIDColumn { get { return this.columnstrCISCorrelationID; } }
            public global::System.Data.DataColumn strCISStatusColumn { get { return this.columnstrCISStatus; } }
            public global::System.Data.DataColumn strCISErrorColumn { get { return this.columnstrCISError; } }
            public global::System.Data.DataColumn lngBusinessTypeColumn { get { return this.columnlngBusinessType; } }
            public global::System.Data.DataColumn dblPartnershipUTRColumn { get { return this.columndblPartnershipUTR; } }
            public global::System.Data.DataColumn strPartnershipNameColumn { get { return this.columnstrPartnershipName; } }
            public global::System.Data.DataColumn blnSubcontractorColumn { get { return this.columnblnSubcontractor; } }
            public global::System.Data.DataColumn strHRVerificatioNoColumn { get { return this.columnstrHRVerificatioNo; } }
            public global::System.Data.DataColumn strPhoneNumber2Column { get { return this.columnstrPhoneNumber2; } }
            public global::System.Data.DataColumn strPassportNoColumn { get { return this.columnstrPassportNo; } }
            public global::System.Data.DataColumn strForeignCountryColumn { get { return this.columnstrForeignCountry; } }
            public global::System.Data.DataColumn blnIrregularPaymentColumn { get { return this.columnblnIrregularPayment; } }
            public global::System.Data.DataColumn strNormalHoursWorkedColumn { get { return this.columnstrNormalHoursWorked; } }
            public global::System.Data.DataColumn dtmWorkerPostponeDateColumn { get { return this.columndtmWorkerPostponeDate; } }
            public global::System.Data.DataColumn dtmJobholderOptOutColumn { get { return this.columndtmJobholderOptOut; } }
            public global::System.Data.DataColumn dtmOptInEnrolmentColumn { get { return this.columndtmOptInEnrolment; } }
            public global::System.Data.DataColumn lngAECategoryColumn { get { return this.columnlngAECategory; } }
            public global::System.Data.DataColumn blnExludedFromAEColumn { get { return this.columnblnExludedFromAE; } }
            public global::System.Data.DataColumn blnEmpInQualifyingSchemePriorToStagingColumn { get { return this.columnblnEmpInQualifyingSchemePriorToStaging; } }
            public global::System.Data.DataColumn blnEJTriggeredDuringQualifyingPensionColumn { get { return this.columnblnEJTriggeredDuringQualifyingPension; } }
            public global::System.Data.DataColumn dtmEmpPostponementEndDateColumn { get { return this.columndtmEmpPostponementEndDate; } }
            public global::System.Data.DataColumn dtmDateEmpLastOptedOutColumn { get { return this.columndtmDateEmpLastOptedOut; } }
            public global::System.Data.DataColumn dtmDateEmpCeasedContribsColumn { get { return this.columndtmDateEmpCeasedContribs; } }
            public global::System.Data.DataColumn blnAlreadyInQualifyingSchemeColumn { get { return this.columnblnAlreadyInQualifyingScheme; } }
            public global::System.Data.DataColumn blnActiveAEPensionColumn { get { return this.columnblnActiveAEPension; } }
            public global::System.Data.DataColumn strOptoutRefColumn { get { return this.columnstrOptoutRef; } }
            public global::System.Data.DataColumn blnOldPayrollIDUnknownColumn { get { return this.columnblnOldPayrollIDUnknown; } }
            public global::System.Data.DataColumn dtmEJPostponementDateColumn { get { return this.columndtmEJPostponementDate; } }
            public global::System.Data.DataColumn blnPostponementLetterReceivedColumn { get { return this.columnblnPostponementLetterReceived; } }
            public global::System.Data.DataColumn dtmContractualEnrolmentColumn { get { return this.columndtmContractualEnrolment; } }
            public global::System.Data.DataColumn lngNOWPensionRecordTypeColumn { get { return this.columnlngNOWPensionRecordType; } }
            public global::System.Data.DataColumn lngRetirementAgeColumn { get { return this.columnlngRetirementAge; } }
            public global::System.Data.DataColumn dtmAESchemeJoinDateColumn { get { return this.columndtmAESchemeJoinDate; } }
            public global::System.Data.DataColumn dtmAEEmployeeEligibleDateColumn { get { return this.columndtmAEEmployeeEligibleDate; } }
            public global::System.Data.DataColumn decQualifyingEarningsColumn { get { return this.columndecQualifyingEarnings; } }
            public global::System.Data.DataColumn dtmCategorisationDateColumn { get { return this.columndtmCategorisationDate; } }
            public global::System.Data.DataColumn strVATNumberColumn { get { return this.columnstrVATNumber; } }
            public global::System.Data.DataColumn lngWPKEmployeeColumn { get { return this.columnlngWPKEmployee; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalEmployeeRow this[int index] { get { return ((vwPortalEmployeeRow)(this.Rows[index])); } }

            public void AddvwPortalEmployeeRow(vwPortalEmployeeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalEmployeeDataTable cln = ((vwPortalEmployeeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalEmployeeDataTable(); }

            internal void InitVars() {
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnlngGender = base.Columns["lngGender"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columnlngMaritalStatus = base.Columns["lngMaritalStatus"];
                this.columndtmDOB = base.Columns["dtmDOB"];
                this.columndtmJoinDate = base.Columns["dtmJoinDate"];
                this.columndtmLeaveDate = base.Columns["dtmLeaveDate"];
                this.columnblnDirector = base.Columns["blnDirector"];
                this.columndtmDirectorDate = base.Columns["dtmDirectorDate"];
                this.columnblnApplyDirectorNIRules = base.Columns["blnApplyDirectorNIRules"];
                this.columnstrCurTaxCode = base.Columns["strCurTaxCode"];
                this.columnblnCumulativeTaxBasis = base.Columns["blnCumulativeTaxBasis"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columndecPayRate = base.Columns["decPayRate"];
                this.columnblnSalaried = base.Columns["blnSalaried"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columndecStdHours = base.Columns["decStdHours"];
                this.columnblnStudentLoan = base.Columns["blnStudentLoan"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndecHolsAllowance = base.Columns["decHolsAllowance"];
                this.columndecHolsTaken = base.Columns["decHolsTaken"];
                this.columndecP45GP = base.Columns["decP45GP"];
                this.columndecP45Tax = base.Columns["decP45Tax"];
                this.columndecSalary = base.Columns["decSalary"];
                this.columnstrIRPRNumber = base.Columns["strIRPRNumber"];
                this.columndblSubContractorUTR = base.Columns["dblSubContractorUTR"];
                this.columnstrTradingName = base.Columns["strTradingName"];
                this.columnstrCompanyRegistrationNumber = base.Columns["strCompanyRegistrationNumber"];
                this.columnstrSubcontractorVerificationNumber = base.Columns["strSubcontractorVerificationNumber"];
                this.columnlngTaxTreatment = base.Columns["lngTaxTreatment"];
                this.columnstrCISCorrelationID = base.Columns["strCISCorrelationID"];
                this.columnstrCISStatus = base.Columns["strCISStatus"];
                this.columnstrCISError = base.Columns["strCISError"];
                this.columnlngBusinessType = base.Columns["lngBusinessType"];
                this.columndblPartnershipUTR = base.Columns["dblPartnershipUTR"];
                this.columnstrPartnershipName = base.Columns["strPartnershipName"];
                this.columnblnSubcontractor = base.Columns["blnSubcontractor"];
                this.columnstrHRVerificatioNo = base.Columns["strHRVerificatioNo"];
                this.columnstrPhoneNumber2 = base.Columns["strPhoneNumber2"];
                this.columnstrPassportNo = base.Columns["strPassportNo"];
                this.columnstrForeignCountry = base.Columns["strForeignCountry"];
                this.columnblnIrregularPayment = base.Columns["blnIrregularPayment"];
                this.columnstrNormalHoursWorked = base.Columns["strNormalHoursWorked"];
                this.columndtmWorkerPostponeDate = base.Columns["dtmWorkerPostponeDate"];
                this.columndtmJobholderOptOut = base.Columns["dtmJobholderOptOut"];
                this.columndtmOptInEnrolment = base.Columns["dtmOptInEnrolment"];
                this.columnlngAECategory = base.Columns["lngAECategory"];
                this.columnblnExludedFromAE = base.Columns["blnExludedFromAE"];
                this.columnblnEmpInQualifyingSchemePriorToStaging = base.Columns["blnEmpInQualifyingSchemePriorToStaging"];
                this.columnblnEJTriggeredDuringQualifyingPension = base.Columns["blnEJTriggeredDuringQualifyingPension"];
                this.columndtmEmpPostponementEndDate = base.Columns["dtmEmpPostponementEndDate"];
                this.columndtmDateEmpLastOptedOut = base.Columns["dtmDateEmpLastOptedOut"];
                this.columndtmDateEmpCeasedContribs = base.Columns["dtmDateEmpCeasedContribs"];
                this.columnblnAlreadyInQualifyingScheme = base.Columns["blnAlreadyInQualifyingScheme"];
                this.columnblnActiveAEPension = base.Columns["blnActiveAEPension"];
                this.columnstrOptoutRef = base.Columns["strOptoutRef"];
                this.columnblnOldPayrollIDUnknown = base.Columns["blnOldPayrollIDUnknown"];
                this.columndtmEJPostponementDate = base.Columns["dtmEJPostponementDate"];
                this.columnblnPostponementLetterReceived = base.Columns["blnPostponementLetterReceived"];
                this.columndtmContractualEnrolment = base.Columns["dtmContractualEnrolment"];
                this.columnlngNOWPensionRecordType = base.Columns["lngNOWPensionRecordType"];
                this.columnlngRetirementAge = base.Columns["lngRetirementAge"];
                this.columndtmAESchemeJoinDate = base.Columns["dtmAESchemeJoinDate"];
                this.columndtmAEEmployeeEligibleDate = base.Columns["dtmAEEmployeeEligibleDate"];
                this.columndecQualifyingEarnings = base.Columns["decQualifyingEarnings"];
                this.columndtmCategorisationDate = base.Columns["dtmCategorisationDate"];
                this.columnstrVATNumber = base.Columns["strVATNumber"];
                this.columnlngWPKEmployee = base.Columns["lngWPKEmployee"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
            }

            private void InitClass() {
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
                this.columnlngFKDivision = new global::System.Data.DataColumn("lngFKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDivision);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columnlngFKLocation = new global::System.Data.DataColumn("lngFKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLocation);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnlngGender = new global::System.Data.DataColumn("lngGender", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGender);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrPostcode = new global::System.Data.DataColumn("strPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostcode);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columnlngMaritalStatus = new global::System.Data.DataColumn("lngMaritalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMaritalStatus);
                this.columndtmDOB = new global::System.Data.DataColumn("dtmDOB", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDOB);
                this.columndtmJoinDate = new global::System.Data.DataColumn("dtmJoinDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJoinDate);
                this.columndtmLeaveDate = new global::System.Data.DataColumn("dtmLeaveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLeaveDate);
                this.columnblnDirector = new global::System.Data.DataColumn("blnDirector", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDirector);
                this.columndtmDirectorDate = new global::System.Data.DataColumn("dtmDirectorDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDirectorDate);
                this.columnblnApplyDirectorNIRules = new global::System.Data.DataColumn("blnApplyDirectorNIRules", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnApplyDirectorNIRules);
                this.columnstrCurTaxCode = new global::System.Data.DataColumn("strCurTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCurTaxCode);
                this.columnblnCumulativeTaxBasis = new global::System.Data.DataColumn("blnCumulativeTaxBasis", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCumulativeTaxBasis);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columndecPayRate = new global::System.Data.DataColumn("decPayRate", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecPayRate);
                this.columnblnSalaried = new global::System.Data.DataColumn("blnSalaried", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaried);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columndecStdHours = new global::System.Data.DataColumn("decStdHours", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecStdHours);
                this.columnblnStudentLoan = new global::System.Data.DataColumn("blnStudentLoan", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStudentLoan);
                this.columnblnHolidayHours = new global::System.Data.DataColumn("blnHolidayHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayHours);
                this.columndecHolsAllowance = new global::System.Data.DataColumn("decHolsAllowance", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecHolsAllowance);
                this.columndecHolsTaken = new global::System.Data.DataColumn("decHolsTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecHolsTaken);
                this.columndecP45GP = new global::System.Data.DataColumn("decP45GP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecP45GP);
                this.columndecP45Tax = new global::System.Data.DataColumn("decP45Tax", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecP45Tax);
                this.columndecSalary = new global::System.Data.DataColumn("decSalary", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSalary);
                this.columnstrIRPRNumber = new global::System.Data.DataColumn("strIRPRNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIRPRNumber);
                this.columndblSubContractorUTR = new global::System.Data.DataColumn("dblSubContractorUTR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubContractorUTR);
                this.columnstrTradingName = new global::System.Data.DataColumn("strTradingName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTradingName);
                this.columnstrCompanyRegistrationNumber = new global::System.Data.DataColumn("strCompanyRegistrationNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyRegistrationNumber);
                this.columnstrSubcontractorVerificationNumber = new global::System.Data.DataColumn("strSubcontractorVerificationNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubcontractorVerificationNumber);
                this.columnlngTaxTreatment = new global::System.Data.DataColumn("lngTaxTreatment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxTreatment);
                this.columnstrCISCorrelationID = new global::System.Data.DataColumn("strCISCorrelationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCISCorrelationID);
                this.columnstrCISStatus = new global::System.Data.DataColumn("strCISStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCISStatus);
                this.columnstrCISError = new global::System.Data.DataColumn("strCISError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCISError);
                this.columnlngBusinessType = new global::System.Data.DataColumn("lngBusinessType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBusinessType);
                this.columndblPartnershipUTR = new global::System.Data.DataColumn("dblPartnershipUTR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPartnershipUTR);
                this.columnstrPartnershipName = new global::System.Data.DataColumn("strPartnershipName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPartnershipName);
                this.columnblnSubcontractor = new global::System.Data.DataColumn("blnSubcontractor", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSubcontractor);
                this.columnstrHRVerificatioNo = new global::System.Data.DataColumn("strHRVerificatioNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHRVerificatioNo);
                this.columnstrPhoneNumber2 = new global::System.Data.DataColumn("strPhoneNumber2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber2);
                this.columnstrPassportNo = new global::System.Data.DataColumn("strPassportNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassportNo);
                this.columnstrForeignCountry = new global::System.Data.DataColumn("strForeignCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForeignCountry);
                this.columnblnIrregularPayment = new global::System.Data.DataColumn("blnIrregularPayment", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIrregularPayment);
                this.columnstrNormalHoursWorked = new global::System.Data.DataColumn("strNormalHoursWorked", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNormalHoursWorked);
                this.columndtmWorkerPostponeDate = new global::System.Data.DataColumn("dtmWorkerPostponeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWorkerPostponeDate);
                this.columndtmJobholderOptOut = new global::System.Data.DataColumn("dtmJobholderOptOut", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJobholderOptOut);
                this.columndtmOptInEnrolment = new global::System.Data.DataColumn("dtmOptInEnrolment", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmOptInEnrolment);
                this.columnlngAECategory = new global::System.Data.DataColumn("lngAECategory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAECategory);
                this.columnblnExludedFromAE = new global::System.Data.DataColumn("blnExludedFromAE", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExludedFromAE);
                this.columnblnEmpInQualifyingSchemePriorToStaging = new global::System.Data.DataColumn("blnEmpInQualifyingSchemePriorToStaging", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpInQualifyingSchemePriorToStaging);
                this.columnblnEJTriggeredDuringQualifyingPension = new global::System.Data.DataColumn("blnEJTriggeredDuringQualifyingPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEJTriggeredDuringQualifyingPension);
                this.columndtmEmpPostponementEndDate = new global::System.Data.DataColumn("dtmEmpPostponementEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEmpPostponementEndDate);
                this.columndtmDateEmpLastOptedOut = new global::System.Data.DataColumn("dtmDateEmpLastOptedOut", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateEmpLastOptedOut);
                this.columndtmDateEmpCeasedContribs = new global::System.Data.DataColumn("dtmDateEmpCeasedContribs", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateEmpCeasedContribs);
                this.columnblnAlreadyInQualifyingScheme = new global::System.Data.DataColumn("blnAlreadyInQualifyingScheme", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAlreadyInQualifyingScheme);
                this.columnblnActiveAEPension = new global::System.Data.DataColumn("blnActiveAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnActiveAEPension);
                this.columnstrOptoutRef = new global::System.Data.DataColumn("strOptoutRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOptoutRef);
                this.columnblnOldPayrollIDUnknown = new global::System.Data.DataColumn("blnOldPayrollIDUnknown", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnOldPayrollIDUnknown);
                this.columndtmEJPostponementDate = new global::System.Data.DataColumn("dtmEJPostponementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEJPostponementDate);
                this.columnblnPostponementLetterReceived = new global::System.Data.DataColumn("blnPostponementLetterReceived", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPostponementLetterReceived);
                this.columndtmContractualEnrolment = new global::System.Data.DataColumn("dtmContractualEnrolment", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmContractualEnrolment);
                this.columnlngNOWPensionRecordType = new global::System.Data.DataColumn("lngNOWPensionRecordType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNOWPensionRecordType);
                this.columnlngRetirementAge = new global::System.Data.DataColumn("lngRetirementAge", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRetirementAge);
                this.columndtmAESchemeJoinDate = new global::System.Data.DataColumn("dtmAESchemeJoinDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAESchemeJoinDate);
                this.columndtmAEEmployeeEligibleDate = new global::System.Data.DataColumn("dtmAEEmployeeEligibleDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAEEmployeeEligibleDate);
                this.columndecQualifyingEarnings = new global::System.Data.DataColumn("decQualifyingEarnings", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecQualifyingEarnings);
                this.columndtmCategorisationDate = new global::System.Data.DataColumn("dtmCategorisationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCategorisationDate);
                this.columnstrVATNumber = new global::System.Data.DataColumn("strVATNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVATNumber);
                this.columnlngWPKEmployee = new global::System.Data.DataColumn("lngWPKEmployee", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKEmployee);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
            }

            public vwPortalEmployeeRow NewvwPortalEmployeeRow() { return ((vwPortalEmployeeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalEmployeeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalEmployeeRow); }
        }

        public partial class vwPortalEmployeeRow : global::System.Data.DataRow {
            private vwPortalEmployeeDataTable tablevwPortalEmployee;

            internal vwPortalEmployeeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalEmployee = ((vwPortalEmployeeDataTable)(this.Table)); }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngFKCompanyColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngFKBankAccountColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngFKLocationColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strStaffNoColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strForenamesColumn] = value; }
            }

            public int lngGender {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGender' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngGenderColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strEmailAddressColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strPostcodeColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strPhoneNumberColumn] = value; }
            }

            public int lngMaritalStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngMaritalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngMaritalStatusColumn] = value; }
            }

            public global::System.DateTime dtmDOB {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmDOBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmDOBColumn] = value; }
            }

            public global::System.DateTime dtmJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmJoinDateColumn] = value; }
            }

            public global::System.DateTime dtmLeaveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmLeaveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmLeaveDateColumn] = value; }
            }

            public bool blnDirector {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnDirectorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirector' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnDirectorColumn] = value; }
            }

            public global::System.DateTime dtmDirectorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmDirectorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmDirectorDateColumn] = value; }
            }

            public bool blnApplyDirectorNIRules {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnApplyDirectorNIRulesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnApplyDirectorNIRules' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnApplyDirectorNIRulesColumn] = value; }
            }

            public string strCurTaxCode {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strCurTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCurTaxCode' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strCurTaxCodeColumn] = value; }
            }

            public bool blnCumulativeTaxBasis {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCumulativeTaxBasis' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnCumulativeTaxBasisColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strNINumberColumn] = value; }
            }

            public decimal decPayRate {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decPayRate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decPayRateColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnSalariedColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmPayDateColumn] = value; }
            }

            public decimal decStdHours {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decStdHours' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decStdHoursColumn] = value; }
            }

            public bool blnStudentLoan {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStudentLoan' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnStudentLoanColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnHolidayHoursColumn] = value; }
            }

            public decimal decHolsAllowance {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decHolsAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decHolsAllowance' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decHolsAllowanceColumn] = value; }
            }

            public decimal decHolsTaken {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decHolsTaken' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decHolsTakenColumn] = value; }
            }

            public decimal decP45GP {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decP45GP' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decP45GPColumn] = value; }
            }

            public decimal decP45Tax {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decP45Tax' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decP45TaxColumn] = value; }
            }

            public decimal decSalary {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decSalaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSalary' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decSalaryColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strIRPRNumberColumn] = value; }
            }

            public double dblSubContractorUTR {
                get {
                    try { return ((double)(this[this.tablevwPortalEmployee.dblSubContractorUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorUTR' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dblSubContractorUTRColumn] = value; }
            }

            public string strTradingName {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strTradingNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTradingName' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strTradingNameColumn] = value; }
            }

            public string strCompanyRegistrationNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strCompanyRegistrationNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyRegistrationNumber' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strCompanyRegistrationNumberColumn] = value; }
            }

            public string strSubcontractorVerificationNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strSubcontractorVerificationNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubcontractorVerificationNumber' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strSubcontractorVerificationNumberColumn] = value; }
            }

            public int lngTaxTreatment {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngTaxTreatmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxTreatment' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngTaxTreatmentColumn] = value; }
            }

            public string strCISCorrelationID {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strCISCorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISCorrelationID' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strCISCorrelationIDColumn] = value; }
            }

            public string strCISStatus {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strCISStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISStatus' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strCISStatusColumn] = value; }
            }

            public string strCISError {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strCISErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISError' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strCISErrorColumn] = value; }
            }

            public int lngBusinessType {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngBusinessTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBusinessType' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngBusinessTypeColumn] = value; }
            }

            public double dblPartnershipUTR {
                get {
                    try { return ((double)(this[this.tablevwPortalEmployee.dblPartnershipUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPartnershipUTR' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dblPartnershipUTRColumn] = value; }
            }

            public string strPartnershipName {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strPartnershipNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPartnershipName' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strPartnershipNameColumn] = value; }
            }

            public bool blnSubcontractor {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnSubcontractorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSubcontractor' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnSubcontractorColumn] = value; }
            }

            public string strHRVerificatioNo {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strHRVerificatioNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHRVerificatioNo' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strHRVerificatioNoColumn] = value; }
            }

            public string strPhoneNumber2 {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strPhoneNumber2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber2' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strPhoneNumber2Column] = value; }
            }

            public string strPassportNo {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strPassportNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassportNo' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strPassportNoColumn] = value; }
            }

            public string strForeignCountry {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strForeignCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForeignCountry' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strForeignCountryColumn] = value; }
            }

            public bool blnIrregularPayment {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnIrregularPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIrregularPayment' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnIrregularPaymentColumn] = value; }
            }

            public string strNormalHoursWorked {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strNormalHoursWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNormalHoursWorked' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strNormalHoursWorkedColumn] = value; }
            }

            public global::System.DateTime dtmWorkerPostponeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmWorkerPostponeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWorkerPostponeDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmWorkerPostponeDateColumn] = value; }
            }

            public global::System.DateTime dtmJobholderOptOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmJobholderOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJobholderOptOut' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmJobholderOptOutColumn] = value; }
            }

            public global::System.DateTime dtmOptInEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmOptInEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmOptInEnrolment' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmOptInEnrolmentColumn] = value; }
            }

            public int lngAECategory {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngAECategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAECategory' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngAECategoryColumn] = value; }
            }

            public bool blnExludedFromAE {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnExludedFromAEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExludedFromAE' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnExludedFromAEColumn] = value; }
            }

            public bool blnEmpInQualifyingSchemePriorToStaging {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnEmpInQualifyingSchemePriorToStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpInQualifyingSchemePriorToStaging' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnEmpInQualifyingSchemePriorToStagingColumn] = value; }
            }

            public bool blnEJTriggeredDuringQualifyingPension {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnEJTriggeredDuringQualifyingPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEJTriggeredDuringQualifyingPension' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnEJTriggeredDuringQualifyingPensionColumn] = value; }
            }

            public global::System.DateTime dtmEmpPostponementEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmEmpPostponementEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEmpPostponementEndDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmEmpPostponementEndDateColumn] = value; }
            }

            public global::System.DateTime dtmDateEmpLastOptedOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmDateEmpLastOptedOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateEmpLastOptedOut' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmDateEmpLastOptedOutColumn] = value; }
            }

            public global::System.DateTime dtmDateEmpCeasedContribs {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmDateEmpCeasedContribsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateEmpCeasedContribs' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmDateEmpCeasedContribsColumn] = value; }
            }

            public bool blnAlreadyInQualifyingScheme {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnAlreadyInQualifyingSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAlreadyInQualifyingScheme' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnAlreadyInQualifyingSchemeColumn] = value; }
            }

            public bool blnActiveAEPension {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnActiveAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnActiveAEPension' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnActiveAEPensionColumn] = value; }
            }

            public string strOptoutRef {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strOptoutRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOptoutRef' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strOptoutRefColumn] = value; }
            }

            public bool blnOldPayrollIDUnknown {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnOldPayrollIDUnknownColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnOldPayrollIDUnknown' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnOldPayrollIDUnknownColumn] = value; }
            }

            public global::System.DateTime dtmEJPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmEJPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEJPostponementDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmEJPostponementDateColumn] = value; }
            }

            public bool blnPostponementLetterReceived {
                get {
                    try { return ((bool)(this[this.tablevwPortalEmployee.blnPostponementLetterReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponementLetterReceived' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.blnPostponementLetterReceivedColumn] = value; }
            }

            public global::System.DateTime dtmContractualEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmContractualEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmContractualEnrolment' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmContractualEnrolmentColumn] = value; }
            }

            public int lngNOWPensionRecordType {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngNOWPensionRecordTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNOWPensionRecordType' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngNOWPensionRecordTypeColumn] = value; }
            }

            public int lngRetirementAge {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngRetirementAgeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRetirementAge' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngRetirementAgeColumn] = value; }
            }

            public global::System.DateTime dtmAESchemeJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmAESchemeJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAESchemeJoinDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmAESchemeJoinDateColumn] = value; }
            }

            public global::System.DateTime dtmAEEmployeeEligibleDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmAEEmployeeEligibleDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAEEmployeeEligibleDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmAEEmployeeEligibleDateColumn] = value; }
            }

            public decimal decQualifyingEarnings {
                get {
                    try { return ((decimal)(this[this.tablevwPortalEmployee.decQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decQualifyingEarnings' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.decQualifyingEarningsColumn] = value; }
            }

            public global::System.DateTime dtmCategorisationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalEmployee.dtmCategorisationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCategorisationDate' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.dtmCategorisationDateColumn] = value; }
            }

            public string strVATNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalEmployee.strVATNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNumber' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.strVATNumberColumn] = value; }
            }

            public long lngWPKEmployee {
                get {
                    try { return ((long)(this[this.tablevwPortalEmployee.lngWPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKEmployee' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngWPKEmployeeColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngenmPortalRowStatusColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablevwPortalEmployee.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'vwPortalEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEmployee.lngPKEmployeeColumn] = value; }
            }
        }
    }
}
