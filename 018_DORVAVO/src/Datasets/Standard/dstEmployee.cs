/*
 * Holds employee rows in a typed table nested in the dstEmployee data set. Rows enter the table in
 * one of two ways: as an already built row, or through an overload that builds a row from one
 * value per column, placed by position. Rows are looked up again by a single int key. Cloning goes
 * through CreateInstance, so a copy keeps the tblEmployeeDataTable type, and subscribers to the
 * row events are kept in delegate fields that the accessors combine and remove.
 */
namespace DORVAVO.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployee : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeDataTable : global::System.Data.TypedTableBase<tblEmployeeRow> {
            
            /// <summary>
            /// Subscribing combines the handler into tblEmployeeRowChangedEvent with delegate
            /// combination. A handler added twice sits in the list twice, so it runs twice and
            /// needs two removals to drop out.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event tblEmployeeRowChangeEventHandler tblEmployeeRowChanged {
                add {
                    this.tblEmployeeRowChangedEvent += value;
                }
                // Removing a handler that was never added leaves the stored delegate unchanged and
                // throws nothing. If the last handler is removed, the field becomes null.
                remove {
                    this.tblEmployeeRowChangedEvent -= value;
                }
            }
            
            /// <summary>
            /// Works like tblEmployeeRowChanged, but the handler goes into
            /// tblEmployeeRowDeletingEvent. A handler held there stays separate from the Changed
            /// and Deleted lists, so it has to be subscribed and unsubscribed on this event by
            /// itself.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event tblEmployeeRowChangeEventHandler tblEmployeeRowDeleting {
                add {
                    this.tblEmployeeRowDeletingEvent += value;
                }
                remove {
                    this.tblEmployeeRowDeletingEvent -= value;
                }
            }
            
            /// <summary>
            /// Handlers for the Deleted event go in tblEmployeeRowDeletedEvent. As with the other
            /// two events, adding the same handler twice stores two entries, and removing a handler
            /// that is absent does nothing.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event tblEmployeeRowChangeEventHandler tblEmployeeRowDeleted {
                add {
                    this.tblEmployeeRowDeletedEvent += value;
                }
                remove {
                    this.tblEmployeeRowDeletedEvent -= value;
                }
            }
            
            /// <summary>
            /// Attaches a row the caller has already filled in. DataRowCollection.Add throws in
            /// several cases: ArgumentNullException for null, ArgumentException if the row already
            /// belongs to this table or another one, and ConstraintException if a unique
            /// constraint, such as the primary key, would be broken.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddtblEmployeeRow(tblEmployeeRow row) {
                this.Rows.Add(row);
            }
            
            /// <summary>
            /// Builds one new row from every column value except the first and attaches it. The
            /// whole parameter list maps by position onto the table's columns. Inserting, dropping
            /// or reordering a parameter shifts every value after it into the wrong column, or
            /// makes the assignment throw when the type can't be stored there.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblEmployeeRow AddtblEmployeeRow(int lngFKCompany, int lngFKBankAccount, int lngFKDivision, int lngFKDepartment, int lngFKLocation, int lngFKLUTitle, int lngFKLUNICode, int lngFKLUPayrollStatus, int lngFKLUPaymentMethod, int lngFKLUVPDBName, bool blnRecLock, bool blnQPayMode, string strStaffNo, string strCostCode, string strSurname, string strForenames, string strSalutation, int lngGender, string strEmailAddress, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strPhoneNumber, int lngMaritalStatus, System.DateTime dtmDOB, System.DateTime dtmJoinDate, System.DateTime dtmLeaveDate, bool blnDirector, System.DateTime dtmDirectorDate, bool blnApplyDirectorNIRules, bool blnClearDirectorBFNI, string strCurTaxCode, bool blnCumulativeTaxBasis, int lngCalculationType, string strNINumber, bool blnNIHoliday, bool blnNICodeChanged, bool blnProRataFirstPayment, int lngProRataCalculationType, double dblProRataDaysWorked, double dblPayRate, bool blnSalaried, System.DateTime dtmPayDate, double dblStdHours, bool blnPayOvertime, bool blnStudentLoan, int lngCurTaxPeriodWM, int lngCurTaxAtWM, int lngLastPayWM, int lngLastTaxWM, int lngLastPayStatus, bool blnSSPAllowed, System.DateTime dtmSSPStartDate, int lngSSPQualifyingDays, bool blnHolidayHours, double dblHolsAllowance, double dblHolsTaken, double dblHolidayGPPer, bool blnPensWks, double dblP45GP, double dblP45Tax, bool blnPaid, bool blnIR35, string strNotes, bool blnLocked, System.DateTime dtmLockedDate, string strLockedBy, System.DateTime dtmCreationDate, System.DateTime dtmModificationDate, int lngStartPayWM, double dblSalary, string strIRPRNumber, int lngNoWeeksSSP, System.DateTime dtmLastPIWDate, bool blnHolCreditsChanged, bool blnHolDaysChanged, bool blnRecalcHolCredits, double dblBFHolidayCreditsAccrued, double dblCFHolidayCreditsAccrued, double dblBFHolidayCreditsTaken, double dblCFHolidayCreditsTaken, double dblBFHolidayCreditsAdjustment, double dblCFHolidayCreditsAdjustment, System.DateTime dtmStudentLoanStartDate, int lngFKLUPayFrequency, int lngCityEmployeeCode, bool blnP14P60Printed, bool blnIRRemittancePrinted, bool blnP60Printed, string strEmailPassword, int lngPaymentType, bool blnFurtherPaymentToBeMade, bool blnP38Sdeclaration, System.DateTime dtmP45EnteredDate, string strP451CorrelationID, string strP451Status, bool blnWNUDue, string strWNUCorrelationID, string strWNUStatus, bool blnUserDefinedFlag1, bool blnUserDefinedFlag2, bool blnUserDefinedFlag3, bool blnUserDefinedFlag4, bool blnUserDefinedFlag5, string strNewTaxCode, bool blnNewTaxCodeTaxBasis, System.DateTime dtmNewTaxCodeEffectiveDate, System.DateTime dtmSLoanStopDate, string strP451Error, string strWNUError, string strOldStaffNo, double dblSubContractorUTR, string strTradingName, string strCompanyRegistrationNumber, string strSubcontractorVerificationNumber, int lngTaxTreatment, string strCISCorrelationID, string strCISStatus, string strCISError, int lngBusinessType, double dblPartnershipUTR, string strPartnershipName, bool blnP6Details, bool blnSubcontractor, string strHRVerificatioNo, System.DateTime dtmP453Received, System.DateTime dtmP46Received, bool blnSpouseBereaved, string strP46PenCorrId, string strP46PenStatus, string strP46PenError, bool blnResetHolidayCredits, System.DateTime dtmTUPE, string strPhoneNumber2, bool blnApprentice, System.DateTime dtmEffectiveDateOfCurrentTaxCode, bool blnMigrationDone, string strOldIRPRNo, string strPassportNo, string strForeignCountry, bool blnIrregularPayment, string strNormalHoursWorked, bool blnFPSSubmitted, System.DateTime dtmLongTermSicknessenddate, System.DateTime dtmWorkerPostponeDate, System.DateTime dtmJobholderOptOut, System.DateTime dtmOptInEnrolment, string strNVRCorrID, string strNVRStatus, bool blnCasualWorker, int lngAECategory, int lngFKLUPensionSchemeType, bool blnExludedFromAE, bool blnEmpInQualifyingSchemePriorToStaging, double dblEYUTaxablePay, System.DateTime dtmAssessAfterOptIn, bool blnEJTriggeredDuringQualifyingPension, System.DateTime dtmEmpPostponementEndDate, System.DateTime dtmDateEmpLastOptedOut, System.DateTime dtmDateEmpCeasedContribs, bool blnAlreadyInQualifyingScheme, bool blnActiveAEPension, bool blnImpracticalToReportWork, string strOptoutRef, bool blnOldPayrollIDUnknown, System.DateTime dtmEJPostponementDate, bool blnQualTransferToAE, bool blnPostponementLetterReceived, bool blnPensionProviderNotifiedLeaver, System.DateTime dtmContractualEnrolment, int lngNOWPensionRecordType, int lngRetirementAge, System.DateTime dtmAESchemeJoinDate, System.DateTime dtmAEEmployeeEligibleDate, double dblQualifyingEarnings, System.DateTime dtmCategorisationDate, string strVATNumber, System.DateTime dtmDateSetToLeft, long lngWPKEmployee, System.DateTime dtmBFAlreadyPayingIntoAEScheme, System.DateTime dtmBFAlreadyPayingIntoQualifyingScheme, double dblAlreadyPaidEEPension, double dblAlreadyPaidERPension, double dblAlreadyPaidAVCPension, int lngenmPortalRowStatus, System.DateTime dtmEnrolWorkersSubmissionSent, int lngenmStudentLoanPlanType, System.DateTime dtmApprenticeshipEndDate, int lngenm3YearReenromentStatus, long lngWFKCompany, string strAutoEnrolmentNotes, bool blnNoPostponement, long lngWFKPortalRegistration, bool blnLeaverSubmittedToPensionSync, int lngFKPensionSyncTransactionWhereLeaverSubmitted, int lngPeriodAEAssessWorkersTurnedOn, int lngOptOutViaAPI, double dblTaxableBenefitsYTD, System.DateTime dtmDateAEAssessWorkersTurnedOn) {
                // NewRow gives a row that matches this table's schema but is still detached. It
                // can therefore be filled completely before any constraint check or row event runs
                // on it.
                tblEmployeeRow rowtblEmployeeRow = ((tblEmployeeRow)(this.NewRow()));
                // The order of the array must match the order of the columns exactly. The first
                // entry is null and no parameter supplies lngPKEmployee, so the first column is
                // left to its own default or auto-increment value instead of taking one from the
                // caller. Because DateTime parameters are values, this overload can't leave a date
                // column empty. Note that lngWPKEmployee, lngWFKCompany and
                // lngWFKPortalRegistration are long, while the other lng parameters are int.
                object[] columnValuesArray = new object[] {
                        null,
                        lngFKCompany,
                        lngFKBankAccount,
                        lngFKDivision,
                        lngFKDepartment,
                        lngFKLocation,
                        lngFKLUTitle,
                        lngFKLUNICode,
                        lngFKLUPayrollStatus,
                        lngFKLUPaymentMethod,
                        lngFKLUVPDBName,
                        blnRecLock,
                        blnQPayMode,
                        strStaffNo,
                        strCostCode,
                        strSurname,
                        strForenames,
                        strSalutation,
                        lngGender,
                        strEmailAddress,
                        strAddress1,
                        strAddress2,
                        strAddress3,
                        strAddress4,
                        strPostcode,
                        strPhoneNumber,
                        lngMaritalStatus,
                        dtmDOB,
                        dtmJoinDate,
                        dtmLeaveDate,
                        blnDirector,
                        dtmDirectorDate,
                        blnApplyDirectorNIRules,
                        blnClearDirectorBFNI,
                        strCurTaxCode,
                        blnCumulativeTaxBasis,
                        lngCalculationType,
                        strNINumber,
                        blnNIHoliday,
                        blnNICodeChanged,
                        blnProRataFirstPayment,
                        lngProRataCalculationType,
                        dblProRataDaysWorked,
                        dblPayRate,
                        blnSalaried,
                        dtmPayDate,
                        dblStdHours,
                        blnPayOvertime,
                        blnStudentLoan,
                        lngCurTaxPeriodWM,
                        lngCurTaxAtWM,
                        lngLastPayWM,
                        lngLastTaxWM,
                        lngLastPayStatus,
                        blnSSPAllowed,
                        dtmSSPStartDate,
                        lngSSPQualifyingDays,
                        blnHolidayHours,
                        dblHolsAllowance,
                        dblHolsTaken,
                        dblHolidayGPPer,
                        blnPensWks,
                        dblP45GP,
                        dblP45Tax,
                        blnPaid,
                        blnIR35,
                        strNotes,
                        blnLocked,
                        dtmLockedDate,
                        strLockedBy,
                        dtmCreationDate,
                        dtmModificationDate,
                        lngStartPayWM,
                        dblSalary,
                        strIRPRNumber,
                        lngNoWeeksSSP,
                        dtmLastPIWDate,
                        blnHolCreditsChanged,
                        blnHolDaysChanged,
                        blnRecalcHolCredits,
                        dblBFHolidayCreditsAccrued,
                        dblCFHolidayCreditsAccrued,
                        dblBFHolidayCreditsTaken,
                        dblCFHolidayCreditsTaken,
                        dblBFHolidayCreditsAdjustment,
                        dblCFHolidayCreditsAdjustment,
                        dtmStudentLoanStartDate,
                        lngFKLUPayFrequency,
                        lngCityEmployeeCode,
                        blnP14P60Printed,
                        blnIRRemittancePrinted,
                        blnP60Printed,
                        strEmailPassword,
                        lngPaymentType,
                        blnFurtherPaymentToBeMade,
                        blnP38Sdeclaration,
                        dtmP45EnteredDate,
                        strP451CorrelationID,
                        strP451Status,
                        blnWNUDue,
                        strWNUCorrelationID,
                        strWNUStatus,
                        blnUserDefinedFlag1,
                        blnUserDefinedFlag2,
                        blnUserDefinedFlag3,
                        blnUserDefinedFlag4,
                        blnUserDefinedFlag5,
                        strNewTaxCode,
                        blnNewTaxCodeTaxBasis,
                        dtmNewTaxCodeEffectiveDate,
                        dtmSLoanStopDate,
                        strP451Error,
                        strWNUError,
                        strOldStaffNo,
                        dblSubContractorUTR,
                        strTradingName,
                        strCompanyRegistrationNumber,
                        strSubcontractorVerificationNumber,
                        lngTaxTreatment,
                        strCISCorrelationID,
                        strCISStatus,
                        strCISError,
                        lngBusinessType,
                        dblPartnershipUTR,
                        strPartnershipName,
                        blnP6Details,
                        blnSubcontractor,
                        strHRVerificatioNo,
                        dtmP453Received,
                        dtmP46Received,
                        blnSpouseBereaved,
                        strP46PenCorrId,
                        strP46PenStatus,
                        strP46PenError,
                        blnResetHolidayCredits,
                        dtmTUPE,
                        strPhoneNumber2,
                        blnApprentice,
                        dtmEffectiveDateOfCurrentTaxCode,
                        blnMigrationDone,
                        strOldIRPRNo,
                        strPassportNo,
                        strForeignCountry,
                        blnIrregularPayment,
                        strNormalHoursWorked,
                        blnFPSSubmitted,
                        dtmLongTermSicknessenddate,
                        dtmWorkerPostponeDate,
                        dtmJobholderOptOut,
                        dtmOptInEnrolment,
                        strNVRCorrID,
                        strNVRStatus,
                        blnCasualWorker,
                        lngAECategory,
                        lngFKLUPensionSchemeType,
                        blnExludedFromAE,
                        blnEmpInQualifyingSchemePriorToStaging,
                        dblEYUTaxablePay,
                        dtmAssessAfterOptIn,
                        blnEJTriggeredDuringQualifyingPension,
                        dtmEmpPostponementEndDate,
                        dtmDateEmpLastOptedOut,
                        dtmDateEmpCeasedContribs,
                        blnAlreadyInQualifyingScheme,
                        blnActiveAEPension,
                        blnImpracticalToReportWork,
                        strOptoutRef,
                        blnOldPayrollIDUnknown,
                        dtmEJPostponementDate,
                        blnQualTransferToAE,
                        blnPostponementLetterReceived,
                        blnPensionProviderNotifiedLeaver,
                        dtmContractualEnrolment,
                        lngNOWPensionRecordType,
                        lngRetirementAge,
                        dtmAESchemeJoinDate,
                        dtmAEEmployeeEligibleDate,
                        dblQualifyingEarnings,
                        dtmCategorisationDate,
                        strVATNumber,
                        dtmDateSetToLeft,
                        lngWPKEmployee,
                        dtmBFAlreadyPayingIntoAEScheme,
                        dtmBFAlreadyPayingIntoQualifyingScheme,
                        dblAlreadyPaidEEPension,
                        dblAlreadyPaidERPension,
                        dblAlreadyPaidAVCPension,
                        lngenmPortalRowStatus,
                        dtmEnrolWorkersSubmissionSent,
                        lngenmStudentLoanPlanType,
                        dtmApprenticeshipEndDate,
                        lngenm3YearReenromentStatus,
                        lngWFKCompany,
                        strAutoEnrolmentNotes,
                        blnNoPostponement,
                        lngWFKPortalRegistration,
                        blnLeaverSubmittedToPensionSync,
                        lngFKPensionSyncTransactionWhereLeaverSubmitted,
                        lngPeriodAEAssessWorkersTurnedOn,
                        lngOptOutViaAPI,
                        dblTaxableBenefitsYTD,
                        dtmDateAEAssessWorkersTurnedOn};
                // All columns are set in one assignment while the row is detached. If the array
                // held more entries than the table has columns, or a value couldn't be stored in
                // its column, this line throws and nothing has been added to the table.
                rowtblEmployeeRow.ItemArray = columnValuesArray;
                // Adding is the step that runs constraint checks, including uniqueness of the
                // primary key. If it throws, the row stays detached and is never returned to the
                // caller.
                this.Rows.Add(rowtblEmployeeRow);
                // Returns the same row object, now attached to this table. The caller can read the
                // first column from it to learn the value it was given on add.
                return rowtblEmployeeRow;
            }
            
            /// <summary>
            /// Finds a row by its single-column primary key. Rows.Find throws
            /// MissingPrimaryKeyException when the table has no primary key defined. For example,
            /// FindBylngPKEmployee(42) returns null when no row holds key 42, and the cast passes
            /// that null through unchanged.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public tblEmployeeRow FindBylngPKEmployee(int lngPKEmployee) {
                // The key is wrapped in a one-element array because the lookup matches a primary
                // key of exactly one column. A key with more columns would need one value per
                // column in this array.
                return ((tblEmployeeRow)(this.Rows.Find(new object[] {
                            lngPKEmployee})));
            }
            
            /// <summary>
            /// Copies the table's structure, without its rows, and keeps the tblEmployeeDataTable
            /// type. InitVars then runs on the copy before it is returned.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                // The cast works because base.Clone builds its empty instance through the
                // CreateInstance override below. Without that override, the copy would be a plain
                // DataTable and this cast would throw.
                tblEmployeeDataTable cln = ((tblEmployeeDataTable)(base.Clone()));
                // InitVars runs on the clone itself, not on the original, so whatever it sets up
                // is set up for the copy's own columns.
                cln.InitVars();
                return cln;
            }
            
            /// <summary>
            /// DataTable's own copying calls this method to get an empty instance of the right
            /// type. Returning tblEmployeeDataTable here is what lets Clone, above, cast its result
            /// safely.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new tblEmployeeDataTable();
            }
        }
    }
}
