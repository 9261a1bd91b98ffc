namespace DORVAVO.Datasets.Standard {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployee : global::System.Data.DataSet {
        public partial class tblEmployeeDataTable : global::System.Data.TypedTableBase<tblEmployeeRow> {
			private global::System.Data.DataColumn columnlngPKEmployee;
			
            private global::System.Data.DataColumn columnlngFKCompany;
            
            private global::System.Data.DataColumn columnlngFKBankAccount;
            
            private global::System.Data.DataColumn columnlngFKDivision;
            
            private global::System.Data.DataColumn columnlngFKDepartment;
            
            private global::System.Data.DataColumn columnlngFKLocation;
            
            private global::System.Data.DataColumn columnlngFKLUTitle;
            
            private global::System.Data.DataColumn columnlngFKLUNICode;
            
            private global::System.Data.DataColumn columnlngFKLUPayrollStatus;
            
            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;
            
            private global::System.Data.DataColumn columnlngFKLUVPDBName;
            
            private global::System.Data.DataColumn columnblnRecLock;
            
            private global::System.Data.DataColumn columnblnQPayMode;
            
            private global::System.Data.DataColumn columnstrStaffNo;
            
            private global::System.Data.DataColumn columnstrCostCode;
            
            private global::System.Data.DataColumn columnstrSurname;
            
            private global::System.Data.DataColumn columnstrForenames;
            
            private global::System.Data.DataColumn columnstrSalutation;
            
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
            
            private global::System.Data.DataColumn columnblnClearDirectorBFNI;
            
            private global::System.Data.DataColumn columnstrCurTaxCode;
            
            private global::System.Data.DataColumn columnblnCumulativeTaxBasis;
            
            private global::System.Data.DataColumn columnlngCalculationType;
            
            private global::System.Data.DataColumn columnstrNINumber;
            
            private global::System.Data.DataColumn columnblnNIHoliday;
            
            private global::System.Data.DataColumn columnblnNICodeChanged;
            
            private global::System.Data.DataColumn columnblnProRataFirstPayment;
            
            private global::System.Data.DataColumn columnlngProRataCalculationType;
            
            private global::System.Data.DataColumn columndblProRataDaysWorked;
            
            private global::System.Data.DataColumn columndblPayRate;
            
            private global::System.Data.DataColumn columnblnSalaried;
            
            private global::System.Data.DataColumn columndtmPayDate;
            
            private global::System.Data.DataColumn columndblStdHours;
            
            private global::System.Data.DataColumn columnblnPayOvertime;
            
            private global::System.Data.DataColumn columnblnStudentLoan;
            
            private global::System.Data.DataColumn columnlngCurTaxPeriodWM;
            
            private global::System.Data.DataColumn columnlngCurTaxAtWM;
            
            private global::System.Data.DataColumn columnlngLastPayWM;
            
            private global::System.Data.DataColumn columnlngLastTaxWM;
            
            private global::System.Data.DataColumn columnlngLastPayStatus;
            
            private global::System.Data.DataColumn columnblnSSPAllowed;
            
            private global::System.Data.DataColumn columndtmSSPStartDate;
            
            private global::System.Data.DataColumn columnlngSSPQualifyingDays;
            
            private global::System.Data.DataColumn columnblnHolidayHours;
            
            private global::System.Data.DataColumn columndblHolsAllowance;
            
            private global::System.Data.DataColumn columndblHolsTaken;
            
            private global::System.Data.DataColumn columndblHolidayGPPer;
            
            private global::System.Data.DataColumn columnblnPensWks;
            
            private global::System.Data.DataColumn columndblP45GP;
            
            private global::System.Data.DataColumn columndblP45Tax;
            
            private global::System.Data.DataColumn columnblnPaid;
            
            private global::System.Data.DataColumn columnblnIR35;
            
            private global::System.Data.DataColumn columnstrNotes;
            
            private global::System.Data.DataColumn columnblnLocked;
            
            private global::System.Data.DataColumn columndtmLockedDate;
            
            private global::System.Data.DataColumn columnstrLockedBy;
            
            private global::System.Data.DataColumn columndtmCreationDate;
            
            private global::System.Data.DataColumn columndtmModificationDate;
            
            private global::System.Data.DataColumn columnlngStartPayWM;
            
            private global::System.Data.DataColumn columndblSalary;
            
            private global::System.Data.DataColumn columnstrIRPRNumber;
            
            private global::System.Data.DataColumn columnlngNoWeeksSSP;
            
            private global::System.Data.DataColumn columndtmLastPIWDate;
            
            private global::System.Data.DataColumn columnblnHolCreditsChanged;
            
            private global::System.Data.DataColumn columnblnHolDaysChanged;
            
            private global::System.Data.DataColumn columnblnRecalcHolCredits;
            
            private global::System.Data.DataColumn columndblBFHolidayCreditsAccrued;
            
            private global::System.Data.DataColumn columndblCFHolidayCreditsAccrued;
            
            private global::System.Data.DataColumn columndblBFHolidayCreditsTaken;
            
            private global::System.Data.DataColumn columndblCFHolidayCreditsTaken;
            
            private global::System.Data.DataColumn columndblBFHolidayCreditsAdjustment;
            
            private global::System.Data.DataColumn columndblCFHolidayCreditsAdjustment;
            
            private global::System.Data.DataColumn columndtmStudentLoanStartDate;
            
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            
            private global::System.Data.DataColumn columnlngCityEmployeeCode;
            
            private global::System.Data.DataColumn columnblnP14P60Printed;
            
            private global::System.Data.DataColumn columnblnIRRemittancePrinted;
            
            private global::System.Data.DataColumn columnblnP60Printed;
            
            private global::System.Data.DataColumn columnstrEmailPassword;
            
            private global::System.Data.DataColumn columnlngPaymentType;
            
            private global::System.Data.DataColumn columnblnFurtherPaymentToBeMade;
            
            private global::System.Data.DataColumn columnblnP38Sdeclaration;
            
            private global::System.Data.DataColumn columndtmP45EnteredDate;
            
            private global::System.Data.DataColumn columnstrP451CorrelationID;
            
            private global::System.Data.DataColumn columnstrP451Status;
            
            private global::System.Data.DataColumn columnblnWNUDue;
            
            private global::System.Data.DataColumn columnstrWNUCorrelationID;
            
            private global::System.Data.DataColumn columnstrWNUStatus;
            
            private global::System.Data.DataColumn columnblnUserDefinedFlag1;
            
            private global::System.Data.DataColumn columnblnUserDefinedFlag2;
            
            private global::System.Data.DataColumn columnblnUserDefinedFlag3;
            
            private global::System.Data.DataColumn columnblnUserDefinedFlag4;
            
            private global::System.Data.DataColumn columnblnUserDefinedFlag5;
            
            private global::System.Data.DataColumn columnstrNewTaxCode;
            
            private global::System.Data.DataColumn columnblnNewTaxCodeTaxBasis;
            
            private global::System.Data.DataColumn columndtmNewTaxCodeEffectiveDate;
            
            private global::System.Data.DataColumn columndtmSLoanStopDate;
            
            private global::System.Data.DataColumn columnstrP451Error;
            
            private global::System.Data.DataColumn columnstrWNUError;
            
            private global::System.Data.DataColumn columnstrOldStaffNo;
            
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
            
            private global::System.Data.DataColumn columnblnP6Details;
            
            private global::System.Data.DataColumn columnblnSubcontractor;
            
            private global::System.Data.DataColumn columnstrHRVerificatioNo;
            
            private global::System.Data.DataColumn columndtmP453Received;
            
            private global::System.Data.DataColumn columndtmP46Received;
            
            private global::System.Data.DataColumn columnblnSpouseBereaved;
            
            private global::System.Data.DataColumn columnstrP46PenCorrId;
            
            private global::System.Data.DataColumn columnstrP46PenStatus;
            
            private global::System.Data.DataColumn columnstrP46PenError;
            
            private global::System.Data.DataColumn columnblnResetHolidayCredits;
            
            private global::System.Data.DataColumn columndtmTUPE;
            
            private global::System.Data.DataColumn columnstrPhoneNumber2;
            
            private global::System.Data.DataColumn columnblnApprentice;
            
            private global::System.Data.DataColumn columndtmEffectiveDateOfCurrentTaxCode;
            
            private global::System.Data.DataColumn columnblnMigrationDone;
            
            private global::System.Data.DataColumn columnstrOldIRPRNo;
            
            private global::System.Data.DataColumn columnstrPassportNo;
            
            private global::System.Data.DataColumn columnstrForeignCountry;
            
            private global::System.Data.DataColumn columnblnIrregularPayment;
            
            private global::System.Data.DataColumn columnstrNormalHoursWorked;
            
            private global::System.Data.DataColumn columnblnFPSSubmitted;
            
            private global::System.Data.DataColumn columndtmLongTermSicknessenddate;
            
            private global::System.Data.DataColumn columndtmWorkerPostponeDate;
            
            private global::System.Data.DataColumn columndtmJobholderOptOut;
            
            private global::System.Data.DataColumn columndtmOptInEnrolment;
            
            private global::System.Data.DataColumn columnstrNVRCorrID;
            
            private global::System.Data.DataColumn columnstrNVRStatus;
            
            private global::System.Data.DataColumn columnblnCasualWorker;
            
            private global::System.Data.DataColumn columnlngAECategory;
            
            private global::System.Data.DataColumn columnlngFKLUPensionSchemeType;
            
            private global::System.Data.DataColumn columnblnExludedFromAE;
            
            private global::System.Data.DataColumn columnblnEmpInQualifyingSchemePriorToStaging;
            
            private global::System.Data.DataColumn columndblEYUTaxablePay;
            
            private global::System.Data.DataColumn columndtmAssessAfterOptIn;
            
            private global::System.Data.DataColumn columnblnEJTriggeredDuringQualifyingPension;
            
            private global::System.Data.DataColumn columndtmEmpPostponementEndDate;
            
            private global::System.Data.DataColumn columndtmDateEmpLastOptedOut;
            
            private global::System.Data.DataColumn columndtmDateEmpCeasedContribs;
            
            private global::System.Data.DataColumn columnblnAlreadyInQualifyingScheme;
            
            private global::System.Data.DataColumn columnblnActiveAEPension;
            
            private global::System.Data.DataColumn columnblnImpracticalToReportWork;
            
            private global::System.Data.DataColumn columnstrOptoutRef;
            
            private global::System.Data.DataColumn columnblnOldPayrollIDUnknown;
            
            private global::System.Data.DataColumn columndtmEJPostponementDate;
            
            private global::System.Data.DataColumn columnblnQualTransferToAE;
            
            private global::System.Data.DataColumn columnblnPostponementLetterReceived;
            
            private global::System.Data.DataColumn columnblnPensionProviderNotifiedLeaver;
            
            private global::System.Data.DataColumn columndtmContractualEnrolment;
            
            private global::System.Data.DataColumn columnlngNOWPensionRecordType;
            
            private global::System.Data.DataColumn columnlngRetirementAge;
            
            private global::System.Data.DataColumn columndtmAESchemeJoinDate;
            
            private global::System.Data.DataColumn columndtmAEEmployeeEligibleDate;
            
            private global::System.Data.DataColumn columndblQualifyingEarnings;
            
            private global::System.Data.DataColumn columndtmCategorisationDate;
            
            private global::System.Data.DataColumn columnstrVATNumber;
            
            private global::System.Data.DataColumn columndtmDateSetToLeft;
            
            private global::System.Data.DataColumn columnlngWPKEmployee;
            
            private global::System.Data.DataColumn columndtmBFAlreadyPayingIntoAEScheme;
            
            private global::System.Data.DataColumn columndtmBFAlreadyPayingIntoQualifyingScheme;
            
            private global::System.Data.DataColumn columndblAlreadyPaidEEPension;
            
            private global::System.Data.DataColumn columndblAlreadyPaidERPension;
            
            private global::System.Data.DataColumn columndblAlreadyPaidAVCPension;
            
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            
            private global::System.Data.DataColumn columndtmEnrolWorkersSubmissionSent;
            
            private global::System.Data.DataColumn columnlngenmStudentLoanPlanType;
            
            private global::System.Data.DataColumn columndtmApprenticeshipEndDate;
            
            private global::System.Data.DataColumn columnlngenm3YearReenromentStatus;
            
            private global::System.Data.DataColumn columnlngWFKCompany;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentNotes;
            
            private global::System.Data.DataColumn columnblnNoPostponement;
            
            private global::System.Data.DataColumn columnlngWFKPortalRegistration;
            
            private global::System.Data.DataColumn columnblnLeaverSubmittedToPensionSync;
            
            private global::System.Data.DataColumn columnlngFKPensionSyncTransactionWhereLeaverSubmitted;
            
            private global::System.Data.DataColumn columnlngPeriodAEAssessWorkersTurnedOn;
            
            private global::System.Data.DataColumn columnlngOptOutViaAPI;
            
            private global::System.Data.DataColumn columndblTaxableBenefitsYTD;

            private global::System.Data.DataColumn columndtmDateAEAssessWorkersTurnedOn;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
				this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnlngFKLUTitle = base.Columns["lngFKLUTitle"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columnlngFKLUPayrollStatus = base.Columns["lngFKLUPayrollStatus"];
                this.columnlngFKLUPaymentMethod = base.Columns["lngFKLUPaymentMethod"];
                this.columnlngFKLUVPDBName = base.Columns["lngFKLUVPDBName"];
                this.columnblnRecLock = base.Columns["blnRecLock"];
                this.columnblnQPayMode = base.Columns["blnQPayMode"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrCostCode = base.Columns["strCostCode"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSalutation = base.Columns["strSalutation"];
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
                this.columnblnClearDirectorBFNI = base.Columns["blnClearDirectorBFNI"];
                this.columnstrCurTaxCode = base.Columns["strCurTaxCode"];
                this.columnblnCumulativeTaxBasis = base.Columns["blnCumulativeTaxBasis"];
                this.columnlngCalculationType = base.Columns["lngCalculationType"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnblnNIHoliday = base.Columns["blnNIHoliday"];
                this.columnblnNICodeChanged = base.Columns["blnNICodeChanged"];
                this.columnblnProRataFirstPayment = base.Columns["blnProRataFirstPayment"];
                this.columnlngProRataCalculationType = base.Columns["lngProRataCalculationType"];
                this.columndblProRataDaysWorked = base.Columns["dblProRataDaysWorked"];
                this.columndblPayRate = base.Columns["dblPayRate"];
                this.columnblnSalaried = base.Columns["blnSalaried"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columndblStdHours = base.Columns["dblStdHours"];
                this.columnblnPayOvertime = base.Columns["blnPayOvertime"];
                this.columnblnStudentLoan = base.Columns["blnStudentLoan"];
                this.columnlngCurTaxPeriodWM = base.Columns["lngCurTaxPeriodWM"];
                this.columnlngCurTaxAtWM = base.Columns["lngCurTaxAtWM"];
                this.columnlngLastPayWM = base.Columns["lngLastPayWM"];
                this.columnlngLastTaxWM = base.Columns["lngLastTaxWM"];
                this.columnlngLastPayStatus = base.Columns["lngLastPayStatus"];
                this.columnblnSSPAllowed = base.Columns["blnSSPAllowed"];
                this.columndtmSSPStartDate = base.Columns["dtmSSPStartDate"];
                this.columnlngSSPQualifyingDays = base.Columns["lngSSPQualifyingDays"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndblHolsAllowance = base.Columns["dblHolsAllowance"];
                this.columndblHolsTaken = base.Columns["dblHolsTaken"];
                this.columndblHolidayGPPer = base.Columns["dblHolidayGPPer"];
                this.columnblnPensWks = base.Columns["blnPensWks"];
                this.columndblP45GP = base.Columns["dblP45GP"];
                this.columndblP45Tax = base.Columns["dblP45Tax"];
                this.columnblnPaid = base.Columns["blnPaid"];
                this.columnblnIR35 = base.Columns["blnIR35"];
                this.columnstrNotes = base.Columns["strNotes"];
                this.columnblnLocked = base.Columns["blnLocked"];
                this.columndtmLockedDate = base.Columns["dtmLockedDate"];
                this.columnstrLockedBy = base.Columns["strLockedBy"];
                this.columndtmCreationDate = base.Columns["dtmCreationDate"];
                this.columndtmModificationDate = base.Columns["dtmModificationDate"];
                this.columnlngStartPayWM = base.Columns["lngStartPayWM"];
                this.columndblSalary = base.Columns["dblSalary"];
                this.columnstrIRPRNumber = base.Columns["strIRPRNumber"];
                this.columnlngNoWeeksSSP = base.Columns["lngNoWeeksSSP"];
                this.columndtmLastPIWDate = base.Columns["dtmLastPIWDate"];
                this.columnblnHolCreditsChanged = base.Columns["blnHolCreditsChanged"];
                this.columnblnHolDaysChanged = base.Columns["blnHolDaysChanged"];
                this.columnblnRecalcHolCredits = base.Columns["blnRecalcHolCredits"];
                this.columndblBFHolidayCreditsAccrued = base.Columns["dblBFHolidayCreditsAccrued"];
                this.columndblCFHolidayCreditsAccrued = base.Columns["dblCFHolidayCreditsAccrued"];
                this.columndblBFHolidayCreditsTaken = base.Columns["dblBFHolidayCreditsTaken"];
                this.columndblCFHolidayCreditsTaken = base.Columns["dblCFHolidayCreditsTaken"];
                this.columndblBFHolidayCreditsAdjustment = base.Columns["dblBFHolidayCreditsAdjustment"];
                this.columndblCFHolidayCreditsAdjustment = base.Columns["dblCFHolidayCreditsAdjustment"];
                this.columndtmStudentLoanStartDate = base.Columns["dtmStudentLoanStartDate"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngCityEmployeeCode = base.Columns["lngCityEmployeeCode"];
                this.columnblnP14P60Printed = base.Columns["blnP14P60Printed"];
                this.columnblnIRRemittancePrinted = base.Columns["blnIRRemittancePrinted"];
                this.columnblnP60Printed = base.Columns["blnP60Printed"];
                this.columnstrEmailPassword = base.Columns["strEmailPassword"];
                this.columnlngPaymentType = base.Columns["lngPaymentType"];
                this.columnblnFurtherPaymentToBeMade = base.Columns["blnFurtherPaymentToBeMade"];
                this.columnblnP38Sdeclaration = base.Columns["blnP38Sdeclaration"];
                this.columndtmP45EnteredDate = base.Columns["dtmP45EnteredDate"];
                this.columnstrP451CorrelationID = base.Columns["strP451CorrelationID"];
                this.columnstrP451Status = base.Columns["strP451Status"];
                this.columnblnWNUDue = base.Columns["blnWNUDue"];
                this.columnstrWNUCorrelationID = base.Columns["strWNUCorrelationID"];
                this.columnstrWNUStatus = base.Columns["strWNUStatus"];
                this.columnblnUserDefinedFlag1 = base.Columns["blnUserDefinedFlag1"];
                this.columnblnUserDefinedFlag2 = base.Columns["blnUserDefinedFlag2"];
                this.columnblnUserDefinedFlag3 = base.Columns["blnUserDefinedFlag3"];
                this.columnblnUserDefinedFlag4 = base.Columns["blnUserDefinedFlag4"];
                this.columnblnUserDefinedFlag5 = base.Columns["blnUserDefinedFlag5"];
                this.columnstrNewTaxCode = base.Columns["strNewTaxCode"];
                this.columnblnNewTaxCodeTaxBasis = base.Columns["blnNewTaxCodeTaxBasis"];
                this.columndtmNewTaxCodeEffectiveDate = base.Columns["dtmNewTaxCodeEffectiveDate"];
                this.columndtmSLoanStopDate = base.Columns["dtmSLoanStopDate"];
                this.columnstrP451Error = base.Columns["strP451Error"];
                this.columnstrWNUError = base.Columns["strWNUError"];
                this.columnstrOldStaffNo = base.Columns["strOldStaffNo"];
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
                this.columnblnP6Details = base.Columns["blnP6Details"];
                this.columnblnSubcontractor = base.Columns["blnSubcontractor"];
                this.columnstrHRVerificatioNo = base.Columns["strHRVerificatioNo"];
                this.columndtmP453Received = base.Columns["dtmP453Received"];
                this.columndtmP46Received = base.Columns["dtmP46Received"];
                this.columnblnSpouseBereaved = base.Columns["blnSpouseBereaved"];
                this.columnstrP46PenCorrId = base.Columns["strP46PenCorrId"];
                this.columnstrP46PenStatus = base.Columns["strP46PenStatus"];
                this.columnstrP46PenError = base.Columns["strP46PenError"];
                this.columnblnResetHolidayCredits = base.Columns["blnResetHolidayCredits"];
                this.columndtmTUPE = base.Columns["dtmTUPE"];
                this.columnstrPhoneNumber2 = base.Columns["strPhoneNumber2"];
                this.columnblnApprentice = base.Columns["blnApprentice"];
                this.columndtmEffectiveDateOfCurrentTaxCode = base.Columns["dtmEffectiveDateOfCurrentTaxCode"];
                this.columnblnMigrationDone = base.Columns["blnMigrationDone"];
                this.columnstrOldIRPRNo = base.Columns["strOldIRPRNo"];
                this.columnstrPassportNo = base.Columns["strPassportNo"];
                this.columnstrForeignCountry = base.Columns["strForeignCountry"];
                this.columnblnIrregularPayment = base.Columns["blnIrregularPayment"];
                this.columnstrNormalHoursWorked = base.Columns["strNormalHoursWorked"];
                this.columnblnFPSSubmitted = base.Columns["blnFPSSubmitted"];
                this.columndtmLongTermSicknessenddate = base.Columns["dtmLongTermSicknessenddate"];
                this.columndtmWorkerPostponeDate = base.Columns["dtmWorkerPostponeDate"];
                this.columndtmJobholderOptOut = base.Columns["dtmJobholderOptOut"];
                this.columndtmOptInEnrolment = base.Columns["dtmOptInEnrolment"];
                this.columnstrNVRCorrID = base.Columns["strNVRCorrID"];
                this.columnstrNVRStatus = base.Columns["strNVRStatus"];
                this.columnblnCasualWorker = base.Columns["blnCasualWorker"];
                this.columnlngAECategory = base.Columns["lngAECategory"];
                this.columnlngFKLUPensionSchemeType = base.Columns["lngFKLUPensionSchemeType"];
                this.columnblnExludedFromAE = base.Columns["blnExludedFromAE"];
                this.columnblnEmpInQualifyingSchemePriorToStaging = base.Columns["blnEmpInQualifyingSchemePriorToStaging"];
                this.columndblEYUTaxablePay = base.Columns["dblEYUTaxablePay"];
                this.columndtmAssessAfterOptIn = base.Columns["dtmAssessAfterOptIn"];
                this.columnblnEJTriggeredDuringQualifyingPension = base.Columns["blnEJTriggeredDuringQualifyingPension"];
                this.columndtmEmpPostponementEndDate = base.Columns["dtmEmpPostponementEndDate"];
                this.columndtmDateEmpLastOptedOut = base.Columns["dtmDateEmpLastOptedOut"];
                this.columndtmDateEmpCeasedContribs = base.Columns["dtmDateEmpCeasedContribs"];
                this.columnblnAlreadyInQualifyingScheme = base.Columns["blnAlreadyInQualifyingScheme"];
                this.columnblnActiveAEPension = base.Columns["blnActiveAEPension"];
                this.columnblnImpracticalToReportWork = base.Columns["blnImpracticalToReportWork"];
                this.columnstrOptoutRef = base.Columns["strOptoutRef"];
                this.columnblnOldPayrollIDUnknown = base.Columns["blnOldPayrollIDUnknown"];
                this.columndtmEJPostponementDate = base.Columns["dtmEJPostponementDate"];
                this.columnblnQualTransferToAE = base.Columns["blnQualTransferToAE"];
                this.columnblnPostponementLetterReceived = base.Columns["blnPostponementLetterReceived"];
                this.columnblnPensionProviderNotifiedLeaver = base.Columns["blnPensionProviderNotifiedLeaver"];
                this.columndtmContractualEnrolment = base.Columns["dtmContractualEnrolment"];
                this.columnlngNOWPensionRecordType = base.Columns["lngNOWPensionRecordType"];
                this.columnlngRetirementAge = base.Columns["lngRetirementAge"];
                this.columndtmAESchemeJoinDate = base.Columns["dtmAESchemeJoinDate"];
                this.columndtmAEEmployeeEligibleDate = base.Columns["dtmAEEmployeeEligibleDate"];
                this.columndblQualifyingEarnings = base.Columns["dblQualifyingEarnings"];
                this.columndtmCategorisationDate = base.Columns["dtmCategorisationDate"];
                this.columnstrVATNumber = base.Columns["strVATNumber"];
                this.columndtmDateSetToLeft = base.Columns["dtmDateSetToLeft"];
                this.columnlngWPKEmployee = base.Columns["lngWPKEmployee"];
                this.columndtmBFAlreadyPayingIntoAEScheme = base.Columns["dtmBFAlreadyPayingIntoAEScheme"];
                this.columndtmBFAlreadyPayingIntoQualifyingScheme = base.Columns["dtmBFAlreadyPayingIntoQualifyingScheme"];
                this.columndblAlreadyPaidEEPension = base.Columns["dblAlreadyPaidEEPension"];
                this.columndblAlreadyPaidERPension = base.Columns["dblAlreadyPaidERPension"];
                this.columndblAlreadyPaidAVCPension = base.Columns["dblAlreadyPaidAVCPension"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columndtmEnrolWorkersSubmissionSent = base.Columns["dtmEnrolWorkersSubmissionSent"];
                this.columnlngenmStudentLoanPlanType = base.Columns["lngenmStudentLoanPlanType"];
                this.columndtmApprenticeshipEndDate = base.Columns["dtmApprenticeshipEndDate"];
                this.columnlngenm3YearReenromentStatus = base.Columns["lngenm3YearReenromentStatus"];
                this.columnlngWFKCompany = base.Columns["lngWFKCompany"];
                this.columnstrAutoEnrolmentNotes = base.Columns["strAutoEnrolmentNotes"];
                this.columnblnNoPostponement = base.Columns["blnNoPostponement"];
                this.columnlngWFKPortalRegistration = base.Columns["lngWFKPortalRegistration"];
                this.columnblnLeaverSubmittedToPensionSync = base.Columns["blnLeaverSubmittedToPensionSync"];
                this.columnlngFKPensionSyncTransactionWhereLeaverSubmitted = base.Columns["lngFKPensionSyncTransactionWhereLeaverSubmitted"];
                this.columnlngPeriodAEAssessWorkersTurnedOn = base.Columns["lngPeriodAEAssessWorkersTurnedOn"];
                this.columnlngOptOutViaAPI = base.Columns["lngOptOutViaAPI"];
                this.columndblTaxableBenefitsYTD = base.Columns["dblTaxableBenefitsYTD"];
                this.columndtmDateAEAssessWorkersTurnedOn = base.Columns["dtmDateAEAssessWorkersTurnedOn"];
            }
        }
    }
}

#pragma warning restore 1591
