// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployee : global::System.Data.DataSet {
        private tblEmployeeDataTable tabletblEmployee;

        public dstEmployee() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeDataTable tblEmployee { get { return this.tabletblEmployee; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployee cln = ((dstEmployee)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployee = ((tblEmployeeDataTable)(base.Tables["tblEmployee"]));
            if ((this.tabletblEmployee != null)) {
                this.tabletblEmployee.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployee";
            this.tabletblEmployee = new tblEmployeeDataTable();
            base.Tables.Add(this.tabletblEmployee);
        }

        public partial class tblEmployeeDataTable {
            private tblEmployeeRowChangeEventHandler tblEmployeeRowChangedEvent;
            private tblEmployeeRowChangeEventHandler tblEmployeeRowDeletingEvent;
            private tblEmployeeRowChangeEventHandler tblEmployeeRowDeletedEvent;

            public tblEmployeeDataTable() {
                this.TableName = "tblEmployee";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }
            public global::System.Data.DataColumn lngFKDivisionColumn { get { return this.columnlngFKDivision; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn lngFKLocationColumn { get { return this.columnlngFKLocation; } }
            public global::System.Data.DataColumn lngFKLUTitleColumn { get { return this.columnlngFKLUTitle; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn lngFKLUPayrollStatusColumn { get { return this.columnlngFKLUPayrollStatus; } }
            public global::System.Data.DataColumn lngFKLUPaymentMethodColumn { get { return this.columnlngFKLUPaymentMethod; } }
            public global::System.Data.DataColumn lngFKLUVPDBNameColumn { get { return this.columnlngFKLUVPDBName; } }
            public global::System.Data.DataColumn blnRecLockColumn { get { return this.columnblnRecLock; } }
            public global::System.Data.DataColumn blnQPayModeColumn { get { return this.columnblnQPayMode; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strCostCodeColumn { get { return this.columnstrCostCode; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSalutationColumn { get { return this.columnstrSalutation; } }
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
            public global::System.Data.DataColumn blnClearDirectorBFNIColumn { get { return this.columnblnClearDirectorBFNI; } }
            public global::System.Data.DataColumn strCurTaxCodeColumn { get { return this.columnstrCurTaxCode; } }
            public global::System.Data.DataColumn blnCumulativeTaxBasisColumn { get { return this.columnblnCumulativeTaxBasis; } }
            public global::System.Data.DataColumn lngCalculationTypeColumn { get { return this.columnlngCalculationType; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn blnNIHolidayColumn { get { return this.columnblnNIHoliday; } }
            public global::System.Data.DataColumn blnNICodeChangedColumn { get { return this.columnblnNICodeChanged; } }
            public global::System.Data.DataColumn blnProRataFirstPaymentColumn { get { return this.columnblnProRataFirstPayment; } }
            public global::System.Data.DataColumn lngProRataCalculationTypeColumn { get { return this.columnlngProRataCalculationType; } }
            public global::System.Data.DataColumn dblProRataDaysWorkedColumn { get { return this.columndblProRataDaysWorked; } }
            public global::System.Data.DataColumn dblPayRateColumn { get { return this.columndblPayRate; } }
            public global::System.Data.DataColumn blnSalariedColumn { get { return this.columnblnSalaried; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn dblStdHoursColumn { get { return this.columndblStdHours; } }
            public global::System.Data.DataColumn blnPayOvertimeColumn { get { return this.columnblnPayOvertime; } }
            public global::System.Data.DataColumn blnStudentLoanColumn { get { return this.columnblnStudentLoan; } }
            public global::System.Data.DataColumn lngCurTaxPeriodWMColumn { get { return this.columnlngCurTaxPeriodWM; } }
            public global::System.Data.DataColumn lngCurTaxAtWMColumn { get { return this.columnlngCurTaxAtWM; } }
            public global::System.Data.DataColumn lngLastPayWMColumn { get { return this.columnlngLastPayWM; } }
            public global::System.Data.DataColumn lngLastTaxWMColumn { get { return this.columnlngLastTaxWM; } }
            public global::System.Data.DataColumn lngLastPayStatusColumn { get { return this.columnlngLastPayStatus; } }
            public global::System.Data.DataColumn blnSSPAllowedColumn { get { return this.columnblnSSPAllowed; } }
            public global::System.Data.DataColumn dtmSSPStartDateColumn { get { return this.columndtmSSPStartDate; } }
            public global::System.Data.DataColumn lngSSPQualifyingDaysColumn { get { return this.columnlngSSPQualifyingDays; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn dblHolsAllowanceColumn { get { return this.columndblHolsAllowance; } }
            public global::System.Data.DataColumn dblHolsTakenColumn { get { return this.columndblHolsTaken; } }
            public global::System.Data.DataColumn dblHolidayGPPerColumn { get { return this.columndblHolidayGPPer; } }
            public global::System.Data.DataColumn blnPensWksColumn { get { return this.columnblnPensWks; } }
            public global::System.Data.DataColumn dblP45GPColumn { get { return this.columndblP45GP; } }
            public global::System.Data.DataColumn dblP45TaxColumn { get { return this.columndblP45Tax; } }
            public global::System.Data.DataColumn blnPaidColumn { get { return this.columnblnPaid; } }
            public global::System.Data.DataColumn blnIR35Column { get { return this.columnblnIR35; } }
            public global::System.Data.DataColumn strNotesColumn { get { return this.columnstrNotes; } }
            public global::System.Data.DataColumn blnLockedColumn { get { return this.columnblnLocked; } }
            public global::System.Data.DataColumn dtmLockedDateColumn { get { return this.columndtmLockedDate; } }
            public global::System.Data.DataColumn strLockedByColumn { get { return this.columnstrLockedBy; } }
            public global::System.Data.DataColumn dtmCreationDateColumn { get { return this.columndtmCreationDate; } }
            public global::System.Data.DataColumn dtmModificationDateColumn { get { return this.columndtmModificationDate; } }
            public global::System.Data.DataColumn lngStartPayWMColumn { get { return this.columnlngStartPayWM; } }
            public global::System.Data.DataColumn dblSalaryColumn { get { return this.columndblSalary; } }
            public global::System.Data.DataColumn strIRPRNumberColumn { get { return this.columnstrIRPRNumber; } }
            public global::System.Data.DataColumn lngNoWeeksSSPColumn { get { return this.columnlngNoWeeksSSP; } }
            public global::System.Data.DataColumn dtmLastPIWDateColumn { get { return this.columndtmLastPIWDate; } }
            public global::System.Data.DataColumn blnHolCreditsChangedColumn { get { return this.columnblnHolCreditsChanged; } }
            public global::System.Data.DataColumn blnHolDaysChangedColumn { get { return this.columnblnHolDaysChanged; } }
            public global::System.Data.DataColumn blnRecalcHolCreditsColumn { get { return this.columnblnRecalcHolCredits; } }
            public global::System.Data.DataColumn dblBFHolidayCreditsAccruedColumn { get { return this.columndblBFHolidayCreditsAccrued; } }
            public global::System.Data.DataColumn dblCFHolidayCreditsAccruedColumn { get { return this.columndblCFHolidayCreditsAccrued; } }
            public global::System.Data.DataColumn dblBFHolidayCreditsTakenColumn { get { return this.columndblBFHolidayCreditsTaken; } }
            public global::System.Data.DataColumn dblCFHolidayCreditsTakenColumn { get { return this.columndblCFHolidayCreditsTaken; } }
            public global::System.Data.DataColumn dblBFHolidayCreditsAdjustmentColumn { get { return this.columndblBFHolidayCreditsAdjustment; } }
            public global::System.Data.DataColumn dblCFHolidayCreditsAdjustmentColumn { get { return this.columndblCFHolidayCreditsAdjustment; } }
            public global::System.Data.DataColumn dtmStudentLoanStartDateColumn { get { return this.columndtmStudentLoanStartDate; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngCityEmployeeCodeColumn { get { return this.columnlngCityEmployeeCode; } }
            public global::System.Data.DataColumn blnP14P60PrintedColumn { get { return this.columnblnP14P60Printed; } }
            public global::System.Data.DataColumn blnIRRemittancePrintedColumn { get { return this.columnblnIRRemittancePrinted; } }
            public global::System.Data.DataColumn blnP60PrintedColumn { get { return this.columnblnP60Printed; } }
            public global::System.Data.DataColumn strEmailPasswordColumn { get { return this.columnstrEmailPassword; } }
            public global::System.Data.DataColumn lngPaymentTypeColumn { get { return this.columnlngPaymentType; } }
            public global::System.Data.DataColumn blnFurtherPaymentToBeMadeColumn { get { return this.columnblnFurtherPaymentToBeMade; } }
            public global::System.Data.DataColumn blnP38SdeclarationColumn { get { return this.columnblnP38Sdeclaration; } }
            public global::System.Data.DataColumn dtmP45EnteredDateColumn { get { return this.columndtmP45EnteredDate; } }
            public global::System.Data.DataColumn strP451CorrelationIDColumn { get { return this.columnstrP451CorrelationID; } }
            public global::System.Data.DataColumn strP451StatusColumn { get { return this.columnstrP451Status; } }
            public global::System.Data.DataColumn blnWNUDueColumn { get { return this.columnblnWNUDue; } }
            public global::System.Data.DataColumn strWNUCorrelationIDColumn { get { return this.columnstrWNUCorrelationID; } }
            public global::System.Data.DataColumn strWNUStatusColumn { get { return this.columnstrWNUStatus; } }
            public global::System.Data.DataColumn blnUserDefinedFlag1Column { get { return this.columnblnUserDefinedFlag1; } }
            public global::System.Data.DataColumn blnUserDefinedFlag2Column { get { return this.columnblnUserDefinedFlag2; } }
            public global::System.Data.DataColumn blnUserDefinedFlag3Column { get { return this.columnblnUserDefinedFlag3; } }
            public global::System.Data.DataColumn blnUserDefinedFlag4Column { get { return this.columnblnUserDefinedFlag4; } }
            public global::System.Data.DataColumn blnUserDefinedFlag5Column { get { return this.columnblnUserDefinedFlag5; } }
            public global::System.Data.DataColumn strNewTaxCodeColumn { get { return this.columnstrNewTaxCode; } }
            public global::System.Data.DataColumn blnNewTaxCodeTaxBasisColumn { get { return this.columnblnNewTaxCodeTaxBasis; } }
            public global::System.Data.DataColumn dtmNewTaxCodeEffectiveDateColumn { get { return this.columndtmNewTaxCodeEffectiveDate; } }
            public global::System.Data.DataColumn dtmSLoanStopDateColumn { get { return this.columndtmSLoanStopDate; } }
            public global::System.Data.DataColumn strP451ErrorColumn { get { return this.columnstrP451Error; } }
            public global::System.Data.DataColumn strWNUErrorColumn { get { return this.columnstrWNUError; } }
            public global::System.Data.DataColumn strOldStaffNoColumn { get { return this.columnstrOldStaffNo; } }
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
            public global::System.Data.DataColumn blnP6DetailsColumn { get { return this.columnblnP6Details; } }
            public global::System.Data.DataColumn blnSubcontractorColumn { get { return this.columnblnSubcontractor; } }
            public global::System.Data.DataColumn strHRVerificatioNoColumn { get { return this.columnstrHRVerificatioNo; } }
            public global::System.Data.DataColumn dtmP453ReceivedColumn { get { return this.columndtmP453Received; } }
            public global::System.Data.DataColumn dtmP46ReceivedColumn { get { return this.columndtmP46Received; } }
            public global::System.Data.DataColumn blnSpouseBereavedColumn { get { return this.columnblnSpouseBereaved; } }
            public global::System.Data.DataColumn strP46PenCorrIdColumn { get { return this.columnstrP46PenCorrId; } }
            public global::System.Data.DataColumn strP46PenStatusColumn { get { return this.columnstrP46PenStatus; } }
            public global::System.Data.DataColumn strP46PenErrorColumn { get { return this.columnstrP46PenError; } }
            public global::System.Data.DataColumn blnResetHolidayCreditsColumn { get { return this.columnblnResetHolidayCredits; } }
            public global::System.Data.DataColumn dtmTUPEColumn { get { return this.columndtmTUPE; } }
            public global::System.Data.DataColumn strPhoneNumber2Column { get { return this.columnstrPhoneNumber2; } }
            public global::System.Data.DataColumn blnApprenticeColumn { get { return this.columnblnApprentice; } }
            public global::System.Data.DataColumn dtmEffectiveDateOfCurrentTaxCodeColumn { get { return this.columndtmEffectiveDateOfCurrentTaxCode; } }
            public global::System.Data.DataColumn blnMigrationDoneColumn { get { return this.columnblnMigrationDone; } }
            public global::System.Data.DataColumn strOldIRPRNoColumn { get { return this.columnstrOldIRPRNo; } }
            public global::System.Data.DataColumn strPassportNoColumn { get { return this.columnstrPassportNo; } }
            public global::System.Data.DataColumn strForeignCountryColumn { get { return this.columnstrForeignCountry; } }
            public global::System.Data.DataColumn blnIrregularPaymentColumn { get { return this.columnblnIrregularPayment; } }
            public global::System.Data.DataColumn strNormalHoursWorkedColumn { get { return this.columnstrNormalHoursWorked; } }
            public global::System.Data.DataColumn blnFPSSubmittedColumn { get { return this.columnblnFPSSubmitted; } }
            public global::System.Data.DataColumn dtmLongTermSicknessenddateColumn { get { return this.columndtmLongTermSicknessenddate; } }
            public global::System.Data.DataColumn dtmWorkerPostponeDateColumn { get { return this.columndtmWorkerPostponeDate; } }
            public global::System.Data.DataColumn dtmJobholderOptOutColumn { get { return this.columndtmJobholderOptOut; } }
            public global::System.Data.DataColumn dtmOptInEnrolmentColumn { get { return this.columndtmOptInEnrolment; } }
            public global::System.Data.DataColumn strNVRCorrIDColumn { get { return this.columnstrNVRCorrID; } }
            public global::System.Data.DataColumn strNVRStatusColumn { get { return this.columnstrNVRStatus; } }
            public global::System.Data.DataColumn blnCasualWorkerColumn { get { return this.columnblnCasualWorker; } }
            public global::System.Data.DataColumn lngAECategoryColumn { get { return this.columnlngAECategory; } }
            public global::System.Data.DataColumn lngFKLUPensionSchemeTypeColumn { get { return this.columnlngFKLUPensionSchemeType; } }
            public global::System.Data.DataColumn blnExludedFromAEColumn { get { return this.columnblnExludedFromAE; } }
            public global::System.Data.DataColumn blnEmpInQualifyingSchemePriorToStagingColumn { get { return this.columnblnEmpInQualifyingSchemePriorToStaging; } }
            public global::System.Data.DataColumn dblEYUTaxablePayColumn { get { return this.columndblEYUTaxablePay; } }
            public global::System.Data.DataColumn dtmAssessAfterOptInColumn { get { return this.columndtmAssessAfterOptIn; } }
            public global::System.Data.DataColumn blnEJTriggeredDuringQualifyingPensionColumn { get { return this.columnblnEJTriggeredDuringQualifyingPension; } }
            public global::System.Data.DataColumn dtmEmpPostponementEndDateColumn { get { return this.columndtmEmpPostponementEndDate; } }
            public global::System.Data.DataColumn dtmDateEmpLastOptedOutColumn { get { return this.columndtmDateEmpLastOptedOut; } }
            public global::System.Data.DataColumn dtmDateEmpCeasedContribsColumn { get { return this.columndtmDateEmpCeasedContribs; } }
            public global::System.Data.DataColumn blnAlreadyInQualifyingSchemeColumn { get { return this.columnblnAlreadyInQualifyingScheme; } }
            public global::System.Data.DataColumn blnActiveAEPensionColumn { get { return this.columnblnActiveAEPension; } }
            public global::System.Data.DataColumn blnImpracticalToReportWorkColumn { get { return this.columnblnImpracticalToReportWork; } }
            public global::System.Data.DataColumn strOptoutRefColumn { get { return this.columnstrOptoutRef; } }
            public global::System.Data.DataColumn blnOldPayrollIDUnknownColumn { get { return this.columnblnOldPayrollIDUnknown; } }
            public global::System.Data.DataColumn dtmEJPostponementDateColumn { get { return this.columndtmEJPostponementDate; } }
            public global::System.Data.DataColumn blnQualTransferToAEColumn { get { return this.columnblnQualTransferToAE; } }
            public global::System.Data.DataColumn blnPostponementLetterReceivedColumn { get { return this.columnblnPostponementLetterReceived; } }
            public global::System.Data.DataColumn blnPensionProviderNotifiedLeaverColumn { get { return this.columnblnPensionProviderNotifiedLeaver; } }
            public global::System.Data.DataColumn dtmContractualEnrolmentColumn { get { return this.columndtmContractualEnrolment; } }
            public global::System.Data.DataColumn lngNOWPensionRecordTypeColumn { get { return this.columnlngNOWPensionRecordType; } }
            public global::System.Data.DataColumn lngRetirementAgeColumn { get { return this.columnlngRetirementAge; } }
            public global::System.Data.DataColumn dtmAESchemeJoinDateColumn { get { return this.columndtmAESchemeJoinDate; } }
            public global::System.Data.DataColumn dtmAEEmployeeEligibleDateColumn { get { return this.columndtmAEEmployeeEligibleDate; } }
            public global::System.Data.DataColumn dblQualifyingEarningsColumn { get { return this.columndblQualifyingEarnings; } }
            public global::System.Data.DataColumn dtmCategorisationDateColumn { get { return this.columndtmCategorisationDate; } }
            public global::System.Data.DataColumn strVATNumberColumn { get { return this.columnstrVATNumber; } }
            public global::System.Data.DataColumn dtmDateSetToLeftColumn { get { return this.columndtmDateSetToLeft; } }
            public global::System.Data.DataColumn lngWPKEmployeeColumn { get { return this.columnlngWPKEmployee; } }
            public global::System.Data.DataColumn dtmBFAlreadyPayingIntoAESchemeColumn { get { return this.columndtmBFAlreadyPayingIntoAEScheme; } }
            public global::System.Data.DataColumn dtmBFAlreadyPayingIntoQualifyingSchemeColumn { get { return this.columndtmBFAlreadyPayingIntoQualifyingScheme; } }
            public global::System.Data.DataColumn dblAlreadyPaidEEPensionColumn { get { return this.columndblAlreadyPaidEEPension; } }
            public global::System.Data.DataColumn dblAlreadyPaidERPensionColumn { get { return this.columndblAlreadyPaidERPension; } }
            public global::System.Data.DataColumn dblAlreadyPaidAVCPensionColumn { get { return this.columndblAlreadyPaidAVCPension; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn dtmEnrolWorkersSubmissionSentColumn { get { return this.columndtmEnrolWorkersSubmissionSent; } }
            public global::System.Data.DataColumn lngenmStudentLoanPlanTypeColumn { get { return this.columnlngenmStudentLoanPlanType; } }
            public global::System.Data.DataColumn dtmApprenticeshipEndDateColumn { get { return this.columndtmApprenticeshipEndDate; } }
            public global::System.Data.DataColumn lngenm3YearReenromentStatusColumn { get { return this.columnlngenm3YearReenromentStatus; } }
            public global::System.Data.DataColumn lngWFKCompanyColumn { get { return this.columnlngWFKCompany; } }
            public global::System.Data.DataColumn strAutoEnrolmentNotesColumn { get { return this.columnstrAutoEnrolmentNotes; } }
            public global::System.Data.DataColumn blnNoPostponementColumn { get { return this.columnblnNoPostponement; } }
            public global::System.Data.DataColumn lngWFKPortalRegistrationColumn { get { return this.columnlngWFKPortalRegistration; } }
            public global::System.Data.DataColumn blnLeaverSubmittedToPensionSyncColumn { get { return this.columnblnLeaverSubmittedToPensionSync; } }
            public global::System.Data.DataColumn lngFKPensionSyncTransactionWhereLeaverSubmittedColumn { get { return this.columnlngFKPensionSyncTransactionWhereLeaverSubmitted; } }
            public global::System.Data.DataColumn lngPeriodAEAssessWorkersTurnedOnColumn { get { return this.columnlngPeriodAEAssessWorkersTurnedOn; } }
            public global::System.Data.DataColumn lngOptOutViaAPIColumn { get { return this.columnlngOptOutViaAPI; } }
            public global::System.Data.DataColumn dblTaxableBenefitsYTDColumn { get { return this.columndblTaxableBenefitsYTD; } }
            public global::System.Data.DataColumn dtmDateAEAssessWorkersTurnedOnColumn { get { return this.columndtmDateAEAssessWorkersTurnedOn; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeRow this[int index] { get { return ((tblEmployeeRow)(this.Rows[index])); } }

            public tblEmployeeRow NewtblEmployeeRow() { return ((tblEmployeeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeRow); }
        }

        public partial class tblEmployeeRow : global::System.Data.DataRow {
            private tblEmployeeDataTable tabletblEmployee;

            internal tblEmployeeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployee = ((tblEmployeeDataTable)(this.Table)); }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngPKEmployeeColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKCompanyColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKBankAccountColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLocationColumn] = value; }
            }

            public int lngFKLUTitle {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTitle' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUTitleColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUNICodeColumn] = value; }
            }

            public int lngFKLUPayrollStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayrollStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUPayrollStatusColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUPaymentMethodColumn] = value; }
            }

            public int lngFKLUVPDBName {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUVPDBNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUVPDBName' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUVPDBNameColumn] = value; }
            }

            public bool blnRecLock {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnRecLockColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRecLock' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnRecLockColumn] = value; }
            }

            public bool blnQPayMode {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnQPayModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnQPayModeColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strStaffNoColumn] = value; }
            }

            public string strCostCode {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strCostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCostCode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strCostCodeColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strForenamesColumn] = value; }
            }

            public string strSalutation {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strSalutationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSalutation' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strSalutationColumn] = value; }
            }

            public int lngGender {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGender' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngGenderColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strEmailAddressColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strPostcodeColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strPhoneNumberColumn] = value; }
            }

            public int lngMaritalStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngMaritalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngMaritalStatusColumn] = value; }
            }

            public global::System.DateTime dtmDOB {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmDOBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmDOBColumn] = value; }
            }

            public global::System.DateTime dtmJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmJoinDateColumn] = value; }
            }

            public global::System.DateTime dtmLeaveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmLeaveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmLeaveDateColumn] = value; }
            }

            public bool blnDirector {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnDirectorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDirector' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnDirectorColumn] = value; }
            }

            public global::System.DateTime dtmDirectorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmDirectorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmDirectorDateColumn] = value; }
            }

            public bool blnApplyDirectorNIRules {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnApplyDirectorNIRulesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnApplyDirectorNIRules' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnApplyDirectorNIRulesColumn] = value; }
            }

            public bool blnClearDirectorBFNI {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnClearDirectorBFNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnClearDirectorBFNI' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnClearDirectorBFNIColumn] = value; }
            }

            public string strCurTaxCode {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strCurTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCurTaxCode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strCurTaxCodeColumn] = value; }
            }

            public bool blnCumulativeTaxBasis {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCumulativeTaxBasis' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnCumulativeTaxBasisColumn] = value; }
            }

            public int lngCalculationType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngCalculationTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCalculationType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngCalculationTypeColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strNINumberColumn] = value; }
            }

            public bool blnNIHoliday {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnNIHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNIHoliday' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnNIHolidayColumn] = value; }
            }

            public bool blnNICodeChanged {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnNICodeChangedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNICodeChanged' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnNICodeChangedColumn] = value; }
            }

            public bool blnProRataFirstPayment {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnProRataFirstPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProRataFirstPayment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnProRataFirstPaymentColumn] = value; }
            }

            public int lngProRataCalculationType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngProRataCalculationTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngProRataCalculationType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngProRataCalculationTypeColumn] = value; }
            }

            public double dblProRataDaysWorked {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblProRataDaysWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblProRataDaysWorked' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblProRataDaysWorkedColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblPayRateColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnSalariedColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmPayDateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblStdHoursColumn] = value; }
            }

            public bool blnPayOvertime {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnPayOvertimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayOvertime' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnPayOvertimeColumn] = value; }
            }

            public bool blnStudentLoan {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStudentLoan' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnStudentLoanColumn] = value; }
            }

            public int lngCurTaxPeriodWM {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngCurTaxPeriodWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCurTaxPeriodWM' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngCurTaxPeriodWMColumn] = value; }
            }

            public int lngCurTaxAtWM {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngCurTaxAtWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCurTaxAtWM' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngCurTaxAtWMColumn] = value; }
            }

            public int lngLastPayWM {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngLastPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastPayWM' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngLastPayWMColumn] = value; }
            }

            public int lngLastTaxWM {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngLastTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastTaxWM' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngLastTaxWMColumn] = value; }
            }

            public int lngLastPayStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngLastPayStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastPayStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngLastPayStatusColumn] = value; }
            }

            public bool blnSSPAllowed {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnSSPAllowedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSSPAllowed' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnSSPAllowedColumn] = value; }
            }

            public global::System.DateTime dtmSSPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmSSPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSSPStartDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmSSPStartDateColumn] = value; }
            }

            public int lngSSPQualifyingDays {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngSSPQualifyingDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSSPQualifyingDays' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngSSPQualifyingDaysColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnHolidayHoursColumn] = value; }
            }

            public double dblHolsAllowance {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblHolsAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsAllowance' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblHolsAllowanceColumn] = value; }
            }

            public double dblHolsTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsTaken' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblHolsTakenColumn] = value; }
            }

            public double dblHolidayGPPer {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblHolidayGPPerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayGPPer' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblHolidayGPPerColumn] = value; }
            }

            public bool blnPensWks {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnPensWksColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensWks' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnPensWksColumn] = value; }
            }

            public double dblP45GP {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblP45GPColumn] = value; }
            }

            public double dblP45Tax {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblP45TaxColumn] = value; }
            }

            public bool blnPaid {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPaid' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnPaidColumn] = value; }
            }

            public bool blnIR35 {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnIR35Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIR35' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnIR35Column] = value; }
            }

            public string strNotes {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strNotesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNotes' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strNotesColumn] = value; }
            }

            public bool blnLocked {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnLockedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLocked' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnLockedColumn] = value; }
            }

            public global::System.DateTime dtmLockedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmLockedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLockedDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmLockedDateColumn] = value; }
            }

            public string strLockedBy {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strLockedByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLockedBy' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strLockedByColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmCreationDateColumn] = value; }
            }

            public global::System.DateTime dtmModificationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmModificationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModificationDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmModificationDateColumn] = value; }
            }

            public int lngStartPayWM {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngStartPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStartPayWM' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngStartPayWMColumn] = value; }
            }

            public double dblSalary {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblSalaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSalary' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblSalaryColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strIRPRNumberColumn] = value; }
            }

            public int lngNoWeeksSSP {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngNoWeeksSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNoWeeksSSP' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngNoWeeksSSPColumn] = value; }
            }

            public global::System.DateTime dtmLastPIWDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmLastPIWDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastPIWDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmLastPIWDateColumn] = value; }
            }

            public bool blnHolCreditsChanged {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnHolCreditsChangedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolCreditsChanged' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnHolCreditsChangedColumn] = value; }
            }

            public bool blnHolDaysChanged {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnHolDaysChangedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolDaysChanged' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnHolDaysChangedColumn] = value; }
            }

            public bool blnRecalcHolCredits {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnRecalcHolCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRecalcHolCredits' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnRecalcHolCreditsColumn] = value; }
            }

            public double dblBFHolidayCreditsAccrued {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblBFHolidayCreditsAccruedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolidayCreditsAccrued' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblBFHolidayCreditsAccruedColumn] = value; }
            }

            public double dblCFHolidayCreditsAccrued {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblCFHolidayCreditsAccruedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFHolidayCreditsAccrued' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblCFHolidayCreditsAccruedColumn] = value; }
            }

            public double dblBFHolidayCreditsTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblBFHolidayCreditsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolidayCreditsTaken' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblBFHolidayCreditsTakenColumn] = value; }
            }

            public double dblCFHolidayCreditsTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblCFHolidayCreditsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFHolidayCreditsTaken' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblCFHolidayCreditsTakenColumn] = value; }
            }

            public double dblBFHolidayCreditsAdjustment {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblBFHolidayCreditsAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolidayCreditsAdjustment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblBFHolidayCreditsAdjustmentColumn] = value; }
            }

            public double dblCFHolidayCreditsAdjustment {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblCFHolidayCreditsAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFHolidayCreditsAdjustment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblCFHolidayCreditsAdjustmentColumn] = value; }
            }

            public global::System.DateTime dtmStudentLoanStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmStudentLoanStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStudentLoanStartDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmStudentLoanStartDateColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngCityEmployeeCode {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngCityEmployeeCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCityEmployeeCode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngCityEmployeeCodeColumn] = value; }
            }

            public bool blnP14P60Printed {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnP14P60PrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP14P60Printed' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnP14P60PrintedColumn] = value; }
            }

            public bool blnIRRemittancePrinted {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnIRRemittancePrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIRRemittancePrinted' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnIRRemittancePrintedColumn] = value; }
            }

            public bool blnP60Printed {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnP60PrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP60Printed' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnP60PrintedColumn] = value; }
            }

            public string strEmailPassword {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strEmailPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailPassword' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strEmailPasswordColumn] = value; }
            }

            public int lngPaymentType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngPaymentTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPaymentType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngPaymentTypeColumn] = value; }
            }

            public bool blnFurtherPaymentToBeMade {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnFurtherPaymentToBeMadeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFurtherPaymentToBeMade' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnFurtherPaymentToBeMadeColumn] = value; }
            }

            public bool blnP38Sdeclaration {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnP38SdeclarationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP38Sdeclaration' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnP38SdeclarationColumn] = value; }
            }

            public global::System.DateTime dtmP45EnteredDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmP45EnteredDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmP45EnteredDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmP45EnteredDateColumn] = value; }
            }

            public string strP451CorrelationID {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strP451CorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP451CorrelationID' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strP451CorrelationIDColumn] = value; }
            }

            public string strP451Status {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strP451StatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP451Status' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strP451StatusColumn] = value; }
            }

            public bool blnWNUDue {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnWNUDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWNUDue' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnWNUDueColumn] = value; }
            }

            public string strWNUCorrelationID {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strWNUCorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWNUCorrelationID' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strWNUCorrelationIDColumn] = value; }
            }

            public string strWNUStatus {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strWNUStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWNUStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strWNUStatusColumn] = value; }
            }

            public bool blnUserDefinedFlag1 {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnUserDefinedFlag1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUserDefinedFlag1' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnUserDefinedFlag1Column] = value; }
            }

            public bool blnUserDefinedFlag2 {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnUserDefinedFlag2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUserDefinedFlag2' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnUserDefinedFlag2Column] = value; }
            }

            public bool blnUserDefinedFlag3 {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnUserDefinedFlag3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUserDefinedFlag3' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnUserDefinedFlag3Column] = value; }
            }

            public bool blnUserDefinedFlag4 {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnUserDefinedFlag4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUserDefinedFlag4' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnUserDefinedFlag4Column] = value; }
            }

            public bool blnUserDefinedFlag5 {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnUserDefinedFlag5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUserDefinedFlag5' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnUserDefinedFlag5Column] = value; }
            }

            public string strNewTaxCode {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strNewTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNewTaxCode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strNewTaxCodeColumn] = value; }
            }

            public bool blnNewTaxCodeTaxBasis {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnNewTaxCodeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNewTaxCodeTaxBasis' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnNewTaxCodeTaxBasisColumn] = value; }
            }

            public global::System.DateTime dtmNewTaxCodeEffectiveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmNewTaxCodeEffectiveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNewTaxCodeEffectiveDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmNewTaxCodeEffectiveDateColumn] = value; }
            }

            public global::System.DateTime dtmSLoanStopDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmSLoanStopDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSLoanStopDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmSLoanStopDateColumn] = value; }
            }

            public string strP451Error {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strP451ErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP451Error' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strP451ErrorColumn] = value; }
            }

            public string strWNUError {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strWNUErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWNUError' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strWNUErrorColumn] = value; }
            }

            public string strOldStaffNo {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strOldStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOldStaffNo' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strOldStaffNoColumn] = value; }
            }

            public double dblSubContractorUTR {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblSubContractorUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorUTR' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblSubContractorUTRColumn] = value; }
            }

            public string strTradingName {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strTradingNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTradingName' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strTradingNameColumn] = value; }
            }

            public string strCompanyRegistrationNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strCompanyRegistrationNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyRegistrationNumber' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strCompanyRegistrationNumberColumn] = value; }
            }

            public string strSubcontractorVerificationNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strSubcontractorVerificationNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubcontractorVerificationNumber' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strSubcontractorVerificationNumberColumn] = value; }
            }

            public int lngTaxTreatment {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngTaxTreatmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxTreatment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngTaxTreatmentColumn] = value; }
            }

            public string strCISCorrelationID {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strCISCorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISCorrelationID' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strCISCorrelationIDColumn] = value; }
            }

            public string strCISStatus {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strCISStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strCISStatusColumn] = value; }
            }

            public string strCISError {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strCISErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISError' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strCISErrorColumn] = value; }
            }

            public int lngBusinessType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngBusinessTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBusinessType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngBusinessTypeColumn] = value; }
            }

            public double dblPartnershipUTR {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblPartnershipUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPartnershipUTR' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblPartnershipUTRColumn] = value; }
            }

            public string strPartnershipName {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strPartnershipNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPartnershipName' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strPartnershipNameColumn] = value; }
            }

            public bool blnP6Details {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnP6DetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP6Details' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnP6DetailsColumn] = value; }
            }

            public bool blnSubcontractor {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnSubcontractorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSubcontractor' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnSubcontractorColumn] = value; }
            }

            public string strHRVerificatioNo {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strHRVerificatioNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHRVerificatioNo' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strHRVerificatioNoColumn] = value; }
            }

            public global::System.DateTime dtmP453Received {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmP453ReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmP453Received' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmP453ReceivedColumn] = value; }
            }

            public global::System.DateTime dtmP46Received {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmP46ReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmP46Received' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmP46ReceivedColumn] = value; }
            }

            public bool blnSpouseBereaved {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnSpouseBereavedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSpouseBereaved' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnSpouseBereavedColumn] = value; }
            }

            public string strP46PenCorrId {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strP46PenCorrIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46PenCorrId' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strP46PenCorrIdColumn] = value; }
            }

            public string strP46PenStatus {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strP46PenStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46PenStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strP46PenStatusColumn] = value; }
            }

            public string strP46PenError {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strP46PenErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46PenError' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strP46PenErrorColumn] = value; }
            }

            public bool blnResetHolidayCredits {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnResetHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnResetHolidayCredits' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnResetHolidayCreditsColumn] = value; }
            }

            public global::System.DateTime dtmTUPE {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmTUPEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTUPE' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmTUPEColumn] = value; }
            }

            public string strPhoneNumber2 {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strPhoneNumber2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber2' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strPhoneNumber2Column] = value; }
            }

            public bool blnApprentice {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnApprenticeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnApprentice' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnApprenticeColumn] = value; }
            }

            public global::System.DateTime dtmEffectiveDateOfCurrentTaxCode {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmEffectiveDateOfCurrentTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEffectiveDateOfCurrentTaxCode' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmEffectiveDateOfCurrentTaxCodeColumn] = value; }
            }

            public bool blnMigrationDone {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnMigrationDoneColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMigrationDone' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnMigrationDoneColumn] = value; }
            }

            public string strOldIRPRNo {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strOldIRPRNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOldIRPRNo' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strOldIRPRNoColumn] = value; }
            }

            public string strPassportNo {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strPassportNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassportNo' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strPassportNoColumn] = value; }
            }

            public string strForeignCountry {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strForeignCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForeignCountry' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strForeignCountryColumn] = value; }
            }

            public bool blnIrregularPayment {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnIrregularPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIrregularPayment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnIrregularPaymentColumn] = value; }
            }

            public string strNormalHoursWorked {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strNormalHoursWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNormalHoursWorked' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strNormalHoursWorkedColumn] = value; }
            }

            public bool blnFPSSubmitted {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnFPSSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFPSSubmitted' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnFPSSubmittedColumn] = value; }
            }

            public global::System.DateTime dtmLongTermSicknessenddate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmLongTermSicknessenddateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLongTermSicknessenddate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmLongTermSicknessenddateColumn] = value; }
            }

            public global::System.DateTime dtmWorkerPostponeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmWorkerPostponeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWorkerPostponeDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmWorkerPostponeDateColumn] = value; }
            }

            public global::System.DateTime dtmJobholderOptOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmJobholderOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJobholderOptOut' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmJobholderOptOutColumn] = value; }
            }

            public global::System.DateTime dtmOptInEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmOptInEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmOptInEnrolment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmOptInEnrolmentColumn] = value; }
            }

            public string strNVRCorrID {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strNVRCorrIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNVRCorrID' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strNVRCorrIDColumn] = value; }
            }

            public string strNVRStatus {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strNVRStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNVRStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strNVRStatusColumn] = value; }
            }

            public bool blnCasualWorker {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnCasualWorkerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCasualWorker' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnCasualWorkerColumn] = value; }
            }

            public int lngAECategory {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngAECategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAECategory' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngAECategoryColumn] = value; }
            }

            public int lngFKLUPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKLUPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPensionSchemeType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKLUPensionSchemeTypeColumn] = value; }
            }

            public bool blnExludedFromAE {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnExludedFromAEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExludedFromAE' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnExludedFromAEColumn] = value; }
            }

            public bool blnEmpInQualifyingSchemePriorToStaging {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnEmpInQualifyingSchemePriorToStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpInQualifyingSchemePriorToStaging' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnEmpInQualifyingSchemePriorToStagingColumn] = value; }
            }

            public double dblEYUTaxablePay {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblEYUTaxablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEYUTaxablePay' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblEYUTaxablePayColumn] = value; }
            }

            public global::System.DateTime dtmAssessAfterOptIn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmAssessAfterOptInColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAssessAfterOptIn' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmAssessAfterOptInColumn] = value; }
            }

            public bool blnEJTriggeredDuringQualifyingPension {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnEJTriggeredDuringQualifyingPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEJTriggeredDuringQualifyingPension' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnEJTriggeredDuringQualifyingPensionColumn] = value; }
            }

            public global::System.DateTime dtmEmpPostponementEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmEmpPostponementEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEmpPostponementEndDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmEmpPostponementEndDateColumn] = value; }
            }

            public global::System.DateTime dtmDateEmpLastOptedOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmDateEmpLastOptedOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateEmpLastOptedOut' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmDateEmpLastOptedOutColumn] = value; }
            }

            public global::System.DateTime dtmDateEmpCeasedContribs {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmDateEmpCeasedContribsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateEmpCeasedContribs' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmDateEmpCeasedContribsColumn] = value; }
            }

            public bool blnAlreadyInQualifyingScheme {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnAlreadyInQualifyingSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAlreadyInQualifyingScheme' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnAlreadyInQualifyingSchemeColumn] = value; }
            }

            public bool blnActiveAEPension {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnActiveAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnActiveAEPension' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnActiveAEPensionColumn] = value; }
            }

            public bool blnImpracticalToReportWork {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnImpracticalToReportWorkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnImpracticalToReportWork' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnImpracticalToReportWorkColumn] = value; }
            }

            public string strOptoutRef {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strOptoutRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOptoutRef' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strOptoutRefColumn] = value; }
            }

            public bool blnOldPayrollIDUnknown {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnOldPayrollIDUnknownColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnOldPayrollIDUnknown' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnOldPayrollIDUnknownColumn] = value; }
            }

            public global::System.DateTime dtmEJPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmEJPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEJPostponementDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmEJPostponementDateColumn] = value; }
            }

            public bool blnQualTransferToAE {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnQualTransferToAEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQualTransferToAE' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnQualTransferToAEColumn] = value; }
            }

            public bool blnPostponementLetterReceived {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnPostponementLetterReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponementLetterReceived' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnPostponementLetterReceivedColumn] = value; }
            }

            public bool blnPensionProviderNotifiedLeaver {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnPensionProviderNotifiedLeaverColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionProviderNotifiedLeaver' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnPensionProviderNotifiedLeaverColumn] = value; }
            }

            public global::System.DateTime dtmContractualEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmContractualEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmContractualEnrolment' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmContractualEnrolmentColumn] = value; }
            }

            public int lngNOWPensionRecordType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngNOWPensionRecordTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNOWPensionRecordType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngNOWPensionRecordTypeColumn] = value; }
            }

            public int lngRetirementAge {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngRetirementAgeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRetirementAge' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngRetirementAgeColumn] = value; }
            }

            public global::System.DateTime dtmAESchemeJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmAESchemeJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAESchemeJoinDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmAESchemeJoinDateColumn] = value; }
            }

            public global::System.DateTime dtmAEEmployeeEligibleDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmAEEmployeeEligibleDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAEEmployeeEligibleDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmAEEmployeeEligibleDateColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblQualifyingEarningsColumn] = value; }
            }

            public global::System.DateTime dtmCategorisationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmCategorisationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCategorisationDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmCategorisationDateColumn] = value; }
            }

            public string strVATNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strVATNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNumber' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strVATNumberColumn] = value; }
            }

            public global::System.DateTime dtmDateSetToLeft {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmDateSetToLeftColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateSetToLeft' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmDateSetToLeftColumn] = value; }
            }

            public long lngWPKEmployee {
                get {
                    try { return ((long)(this[this.tabletblEmployee.lngWPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKEmployee' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngWPKEmployeeColumn] = value; }
            }

            public global::System.DateTime dtmBFAlreadyPayingIntoAEScheme {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmBFAlreadyPayingIntoAESchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmBFAlreadyPayingIntoAEScheme' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmBFAlreadyPayingIntoAESchemeColumn] = value; }
            }

            public global::System.DateTime dtmBFAlreadyPayingIntoQualifyingScheme {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmBFAlreadyPayingIntoQualifyingSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmBFAlreadyPayingIntoQualifyingScheme' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmBFAlreadyPayingIntoQualifyingSchemeColumn] = value; }
            }

            public double dblAlreadyPaidEEPension {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblAlreadyPaidEEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAlreadyPaidEEPension' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblAlreadyPaidEEPensionColumn] = value; }
            }

            public double dblAlreadyPaidERPension {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblAlreadyPaidERPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAlreadyPaidERPension' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblAlreadyPaidERPensionColumn] = value; }
            }

            public double dblAlreadyPaidAVCPension {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblAlreadyPaidAVCPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAlreadyPaidAVCPension' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblAlreadyPaidAVCPensionColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngenmPortalRowStatusColumn] = value; }
            }

            public global::System.DateTime dtmEnrolWorkersSubmissionSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmEnrolWorkersSubmissionSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEnrolWorkersSubmissionSent' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmEnrolWorkersSubmissionSentColumn] = value; }
            }

            public int lngenmStudentLoanPlanType {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngenmStudentLoanPlanTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStudentLoanPlanType' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngenmStudentLoanPlanTypeColumn] = value; }
            }

            public global::System.DateTime dtmApprenticeshipEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmApprenticeshipEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmApprenticeshipEndDate' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmApprenticeshipEndDateColumn] = value; }
            }

            public int lngenm3YearReenromentStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngenm3YearReenromentStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenm3YearReenromentStatus' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngenm3YearReenromentStatusColumn] = value; }
            }

            public long lngWFKCompany {
                get {
                    try { return ((long)(this[this.tabletblEmployee.lngWFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKCompany' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngWFKCompanyColumn] = value; }
            }

            public string strAutoEnrolmentNotes {
                get {
                    try { return ((string)(this[this.tabletblEmployee.strAutoEnrolmentNotesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentNotes' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.strAutoEnrolmentNotesColumn] = value; }
            }

            public bool blnNoPostponement {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnNoPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNoPostponement' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnNoPostponementColumn] = value; }
            }

            public long lngWFKPortalRegistration {
                get {
                    try { return ((long)(this[this.tabletblEmployee.lngWFKPortalRegistrationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKPortalRegistration' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngWFKPortalRegistrationColumn] = value; }
            }

            public bool blnLeaverSubmittedToPensionSync {
                get {
                    try { return ((bool)(this[this.tabletblEmployee.blnLeaverSubmittedToPensionSyncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLeaverSubmittedToPensionSync' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.blnLeaverSubmittedToPensionSyncColumn] = value; }
            }

            public int lngFKPensionSyncTransactionWhereLeaverSubmitted {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngFKPensionSyncTransactionWhereLeaverSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionSyncTransactionWhereLeaverSubmitted' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngFKPensionSyncTransactionWhereLeaverSubmittedColumn] = value; }
            }

            public int lngPeriodAEAssessWorkersTurnedOn {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngPeriodAEAssessWorkersTurnedOnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPeriodAEAssessWorkersTurnedOn' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngPeriodAEAssessWorkersTurnedOnColumn] = value; }
            }

            public int lngOptOutViaAPI {
                get {
                    try { return ((int)(this[this.tabletblEmployee.lngOptOutViaAPIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngOptOutViaAPI' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.lngOptOutViaAPIColumn] = value; }
            }

            public double dblTaxableBenefitsYTD {
                get {
                    try { return ((double)(this[this.tabletblEmployee.dblTaxableBenefitsYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxableBenefitsYTD' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dblTaxableBenefitsYTDColumn] = value; }
            }

            public global::System.DateTime dtmDateAEAssessWorkersTurnedOn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployee.dtmDateAEAssessWorkersTurnedOnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateAEAssessWorkersTurnedOn' in table 'tblEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblEmployee.dtmDateAEAssessWorkersTurnedOnColumn] = value; }
            }
        }

        public delegate void tblEmployeeRowChangeEventHandler(object sender, tblEmployeeRowChangeEvent e);

        public class tblEmployeeRowChangeEvent : global::System.EventArgs {
            private tblEmployeeRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public tblEmployeeRowChangeEvent(tblEmployeeRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public tblEmployeeRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
