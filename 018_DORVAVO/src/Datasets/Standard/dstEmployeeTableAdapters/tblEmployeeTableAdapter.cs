/*
 * Deletes one employee row by loading the row's original column values into the positional
 * parameters of the adapter's DeleteCommand and running that command once. The single Delete
 * method fills slots 0 to 290 of DeleteCommand.Parameters in a fixed order. A column whose
 * original may be null takes two slots: a 1/0 null flag, then the value or DBNull. A required
 * column takes one slot, and some required strings throw when given null. The method then opens
 * the command's connection only if it is not already open, executes the command, and closes the
 * connection again only if it was closed before the call.
 */
#pragma warning disable 1591

namespace DORVAVO.Datasets.Standard.dstEmployeeTableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblEmployeeTableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        /// DebuggerNonUserCode makes the debugger step over this method by default.
        /// DataObjectMethod with Delete and true marks it as the default delete method for
        /// design-time data source tools. HelpKeyword ties it to the TableAdapter help topic.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Delete(int Original_lngPKEmployee, int Original_lngFKCompany, int Original_lngFKBankAccount, int Original_lngFKDivision, int Original_lngFKDepartment, int Original_lngFKLocation, int Original_lngFKLUTitle, int Original_lngFKLUNICode, int Original_lngFKLUPayrollStatus, int Original_lngFKLUPaymentMethod, int Original_lngFKLUVPDBName, bool Original_blnRecLock, bool Original_blnQPayMode, string Original_strStaffNo, string Original_strCostCode, string Original_strSurname, string Original_strForenames, string Original_strSalutation, System.Nullable<int> Original_lngGender, string Original_strEmailAddress, string Original_strAddress1, string Original_strAddress2, string Original_strAddress3, string Original_strAddress4, string Original_strPostcode, string Original_strPhoneNumber, System.Nullable<int> Original_lngMaritalStatus, System.Nullable<System.DateTime> Original_dtmDOB, System.Nullable<System.DateTime> Original_dtmJoinDate, System.Nullable<System.DateTime> Original_dtmLeaveDate, bool Original_blnDirector, System.Nullable<System.DateTime> Original_dtmDirectorDate, bool Original_blnApplyDirectorNIRules, bool Original_blnClearDirectorBFNI, string Original_strCurTaxCode, bool Original_blnCumulativeTaxBasis, System.Nullable<int> Original_lngCalculationType, string Original_strNINumber, bool Original_blnNIHoliday, bool Original_blnNICodeChanged, bool Original_blnProRataFirstPayment, System.Nullable<int> Original_lngProRataCalculationType, System.Nullable<double> Original_dblProRataDaysWorked, System.Nullable<double> Original_dblPayRate, bool Original_blnSalaried, System.Nullable<System.DateTime> Original_dtmPayDate, System.Nullable<double> Original_dblStdHours, bool Original_blnPayOvertime, bool Original_blnStudentLoan, System.Nullable<int> Original_lngCurTaxPeriodWM, System.Nullable<int> Original_lngCurTaxAtWM, System.Nullable<int> Original_lngLastPayWM, System.Nullable<int> Original_lngLastTaxWM, System.Nullable<int> Original_lngLastPayStatus, bool Original_blnSSPAllowed, System.Nullable<System.DateTime> Original_dtmSSPStartDate, System.Nullable<int> Original_lngSSPQualifyingDays, bool Original_blnHolidayHours, System.Nullable<double> Original_dblHolsAllowance, System.Nullable<double> Original_dblHolsTaken, System.Nullable<double> Original_dblHolidayGPPer, bool Original_blnPensWks, System.Nullable<double> Original_dblP45GP, System.Nullable<double> Original_dblP45Tax, bool Original_blnPaid, bool Original_blnIR35, bool Original_blnLocked, System.Nullable<System.DateTime> Original_dtmLockedDate, string Original_strLockedBy, System.Nullable<System.DateTime> Original_dtmCreationDate, System.Nullable<System.DateTime> Original_dtmModificationDate, System.Nullable<int> Original_lngStartPayWM, System.Nullable<double> Original_dblSalary, string Original_strIRPRNumber, System.Nullable<int> Original_lngNoWeeksSSP, System.Nullable<System.DateTime> Original_dtmLastPIWDate, bool Original_blnHolCreditsChanged, bool Original_blnHolDaysChanged, bool Original_blnRecalcHolCredits, System.Nullable<double> Original_dblBFHolidayCreditsAccrued, System.Nullable<double> Original_dblCFHolidayCreditsAccrued, System.Nullable<double> Original_dblBFHolidayCreditsTaken, System.Nullable<double> Original_dblCFHolidayCreditsTaken, System.Nullable<double> Original_dblBFHolidayCreditsAdjustment, System.Nullable<double> Original_dblCFHolidayCreditsAdjustment, System.Nullable<System.DateTime> Original_dtmStudentLoanStartDate, int Original_lngFKLUPayFrequency, System.Nullable<int> Original_lngCityEmployeeCode, bool Original_blnP14P60Printed, bool Original_blnIRRemittancePrinted, bool Original_blnP60Printed, string Original_strEmailPassword, System.Nullable<int> Original_lngPaymentType, bool Original_blnFurtherPaymentToBeMade, bool Original_blnP38Sdeclaration, System.Nullable<System.DateTime> Original_dtmP45EnteredDate, string Original_strP451CorrelationID, string Original_strP451Status, bool Original_blnWNUDue, string Original_strWNUCorrelationID, string Original_strWNUStatus, bool Original_blnUserDefinedFlag1, bool Original_blnUserDefinedFlag2, bool Original_blnUserDefinedFlag3, bool Original_blnUserDefinedFlag4, bool Original_blnUserDefinedFlag5, string Original_strNewTaxCode, bool Original_blnNewTaxCodeTaxBasis, System.Nullable<System.DateTime> Original_dtmNewTaxCodeEffectiveDate, System.Nullable<System.DateTime> Original_dtmSLoanStopDate, string Original_strP451Error, string Original_strWNUError, string Original_strOldStaffNo, System.Nullable<double> Original_dblSubContractorUTR, string Original_strTradingName, string Original_strCompanyRegistrationNumber, string Original_strSubcontractorVerificationNumber, System.Nullable<int> Original_lngTaxTreatment, string Original_strCISCorrelationID, string Original_strCISStatus, string Original_strCISError, System.Nullable<int> Original_lngBusinessType, System.Nullable<double> Original_dblPartnershipUTR, string Original_strPartnershipName, bool Original_blnP6Details, bool Original_blnSubcontractor, string Original_strHRVerificatioNo, System.Nullable<System.DateTime> Original_dtmP453Received, System.Nullable<System.DateTime> Original_dtmP46Received, bool Original_blnSpouseBereaved, string Original_strP46PenCorrId, string Original_strP46PenStatus, string Original_strP46PenError, bool Original_blnResetHolidayCredits, System.Nullable<System.DateTime> Original_dtmTUPE, string Original_strPhoneNumber2, bool Original_blnApprentice, System.Nullable<System.DateTime> Original_dtmEffectiveDateOfCurrentTaxCode, System.Nullable<bool> Original_blnMigrationDone, string Original_strOldIRPRNo, string Original_strPassportNo, string Original_strForeignCountry, bool Original_blnIrregularPayment, string Original_strNormalHoursWorked, bool Original_blnFPSSubmitted, System.Nullable<System.DateTime> Original_dtmLongTermSicknessenddate, System.DateTime Original_dtmWorkerPostponeDate, System.DateTime Original_dtmJobholderOptOut, System.DateTime Original_dtmOptInEnrolment, string Original_strNVRCorrID, string Original_strNVRStatus, bool Original_blnCasualWorker, int Original_lngAECategory, int Original_lngFKLUPensionSchemeType, bool Original_blnExludedFromAE, bool Original_blnEmpInQualifyingSchemePriorToStaging, System.Nullable<double> Original_dblEYUTaxablePay, System.DateTime Original_dtmAssessAfterOptIn, bool Original_blnEJTriggeredDuringQualifyingPension, System.DateTime Original_dtmEmpPostponementEndDate, System.DateTime Original_dtmDateEmpLastOptedOut, System.DateTime Original_dtmDateEmpCeasedContribs, bool Original_blnAlreadyInQualifyingScheme, bool Original_blnActiveAEPension, bool Original_blnImpracticalToReportWork, string Original_strOptoutRef, bool Original_blnOldPayrollIDUnknown, System.DateTime Original_dtmEJPostponementDate, bool Original_blnQualTransferToAE, bool Original_blnPostponementLetterReceived, bool Original_blnPensionProviderNotifiedLeaver, System.DateTime Original_dtmContractualEnrolment, int Original_lngNOWPensionRecordType, int Original_lngRetirementAge, System.DateTime Original_dtmAESchemeJoinDate, System.DateTime Original_dtmAEEmployeeEligibleDate, double Original_dblQualifyingEarnings, System.DateTime Original_dtmCategorisationDate, string Original_strVATNumber, System.DateTime Original_dtmDateSetToLeft, long Original_lngWPKEmployee, System.DateTime Original_dtmBFAlreadyPayingIntoAEScheme, System.DateTime Original_dtmBFAlreadyPayingIntoQualifyingScheme, double Original_dblAlreadyPaidEEPension, double Original_dblAlreadyPaidERPension, double Original_dblAlreadyPaidAVCPension, int Original_lngenmPortalRowStatus, System.DateTime Original_dtmEnrolWorkersSubmissionSent, int Original_lngenmStudentLoanPlanType, System.DateTime Original_dtmApprenticeshipEndDate, int Original_lngenm3YearReenromentStatus, long Original_lngWFKCompany, bool Original_blnNoPostponement, long Original_lngWFKPortalRegistration, bool Original_blnLeaverSubmittedToPensionSync, int Original_lngFKPensionSyncTransactionWhereLeaverSubmitted, int Original_lngPeriodAEAssessWorkersTurnedOn, int Original_lngOptOutViaAPI, double Original_dblTaxableBenefitsYTD, System.DateTime Original_dtmDateAEAssessWorkersTurnedOn) {
            // Slots are addressed by position, not by name, so each index must line up with the
            // order of the parameters already defined on DeleteCommand. Adding or removing a
            // column there shifts every later index in this method. Slots 0 to 10 take the key and
            // foreign-key integers as they are, so they always carry a value and cannot express a
            // null original.
            this.Adapter.DeleteCommand.Parameters[0].Value = ((int)(Original_lngPKEmployee));
            this.Adapter.DeleteCommand.Parameters[1].Value = ((int)(Original_lngFKCompany));
            this.Adapter.DeleteCommand.Parameters[2].Value = ((int)(Original_lngFKBankAccount));
            this.Adapter.DeleteCommand.Parameters[3].Value = ((int)(Original_lngFKDivision));
            this.Adapter.DeleteCommand.Parameters[4].Value = ((int)(Original_lngFKDepartment));
            this.Adapter.DeleteCommand.Parameters[5].Value = ((int)(Original_lngFKLocation));
            this.Adapter.DeleteCommand.Parameters[6].Value = ((int)(Original_lngFKLUTitle));
            this.Adapter.DeleteCommand.Parameters[7].Value = ((int)(Original_lngFKLUNICode));
            this.Adapter.DeleteCommand.Parameters[8].Value = ((int)(Original_lngFKLUPayrollStatus));
            this.Adapter.DeleteCommand.Parameters[9].Value = ((int)(Original_lngFKLUPaymentMethod));
            // Slot 10 closes the run of eleven integer slots. From here the index advances by one
            // for each required column and by two for each column whose original may be null.
            this.Adapter.DeleteCommand.Parameters[10].Value = ((int)(Original_lngFKLUVPDBName));
            // Slots 11 and 12 take the two bool originals directly. A bool argument has no null
            // state, so no flag slot is reserved for either.
            this.Adapter.DeleteCommand.Parameters[11].Value = ((bool)(Original_blnRecLock));
            this.Adapter.DeleteCommand.Parameters[12].Value = ((bool)(Original_blnQPayMode));
            // This is the first paired column: slot 13 is the null flag and slot 14 the value.
            // With Original_strStaffNo null, the method writes 1 to slot 13 and DBNull to slot 14.
            // With a staff number present, it writes 0 and the string. A separate flag is needed
            // because a SQL equality test against NULL is never true, so the value slot alone
            // cannot say that the original was null.
            if ((Original_strStaffNo == null)) {
                this.Adapter.DeleteCommand.Parameters[13].Value = ((object)(1));
                // DBNull.Value, not a C# null, is what ADO.NET treats as a database NULL. A
                // parameter whose Value is a plain null is treated as having no value at all.
                this.Adapter.DeleteCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            else {
                // Flag 0 marks a non-null original. The string goes into Value unchanged; this
                // method does no trimming or length check.
                this.Adapter.DeleteCommand.Parameters[13].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[14].Value = ((object)(Original_strStaffNo));
            }
            // Each paired column uses two consecutive slots, so in this unbroken run of nullable
            // strings the k-th pair starts at 13 + 2k: cost code at 15, surname at 17, forenames
            // at 19 and salutation at 21.
            if ((Original_strCostCode == null)) {
                this.Adapter.DeleteCommand.Parameters[15].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[15].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[16].Value = ((object)(Original_strCostCode));
            }
            if ((Original_strSurname == null)) {
                this.Adapter.DeleteCommand.Parameters[17].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[17].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[18].Value = ((object)(Original_strSurname));
            }
            if ((Original_strForenames == null)) {
                this.Adapter.DeleteCommand.Parameters[19].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[19].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[20].Value = ((object)(Original_strForenames));
            }
            // Salutation closes the first string run at slots 21 and 22. The next column is a
            // nullable int and takes the next pair, 23 and 24.
            if ((Original_strSalutation == null)) {
                this.Adapter.DeleteCommand.Parameters[21].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[21].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[22].Value = ((object)(Original_strSalutation));
            }
            // Nullable value types test HasValue first, so the present branch comes before the
            // null branch. This is the reverse of the string checks above, but the mapping is
            // identical. For example, a gender original of 2 writes 0 to slot 23 and 2 to slot 24,
            // while an empty Nullable<int> writes 1 and DBNull.
            if ((Original_lngGender.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[23].Value = ((object)(0));
                // .Value is read only inside the HasValue branch, so an empty nullable never
                // reaches it and cannot throw InvalidOperationException here.
                this.Adapter.DeleteCommand.Parameters[24].Value = ((object)(Original_lngGender.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[23].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            // Strings resume after the single nullable int. Email address takes 25 and 26, then
            // the four address lines, postcode and phone fill 27 through 38 in pairs.
            if ((Original_strEmailAddress == null)) {
                this.Adapter.DeleteCommand.Parameters[25].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[25].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[26].Value = ((object)(Original_strEmailAddress));
            }
            if ((Original_strAddress1 == null)) {
                this.Adapter.DeleteCommand.Parameters[27].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[27].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[28].Value = ((object)(Original_strAddress1));
            }
            if ((Original_strAddress2 == null)) {
                this.Adapter.DeleteCommand.Parameters[29].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[29].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[30].Value = ((object)(Original_strAddress2));
            }
            if ((Original_strAddress3 == null)) {
                this.Adapter.DeleteCommand.Parameters[31].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[31].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[32].Value = ((object)(Original_strAddress3));
            }
            if ((Original_strAddress4 == null)) {
                this.Adapter.DeleteCommand.Parameters[33].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[33].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[34].Value = ((object)(Original_strAddress4));
            }
            if ((Original_strPostcode == null)) {
                this.Adapter.DeleteCommand.Parameters[35].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[35].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[36].Value = ((object)(Original_strPostcode));
            }
            if ((Original_strPhoneNumber == null)) {
                this.Adapter.DeleteCommand.Parameters[37].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[37].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[38].Value = ((object)(Original_strPhoneNumber));
            }
            // Marital status is the second nullable int pair, at 39 and 40. Like gender, any
            // integer code passes straight through with no range check in this method.
            if ((Original_lngMaritalStatus.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[39].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[40].Value = ((object)(Original_lngMaritalStatus.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[39].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            // Nullable DateTime originals follow the same pair layout. The DateTime is boxed
            // whole, including its time part and Kind, so the value sent is exactly the one passed
            // in, with nothing rounded here.
            if ((Original_dtmDOB.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[41].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[42].Value = ((object)(Original_dtmDOB.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[41].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmJoinDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[43].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[44].Value = ((object)(Original_dtmJoinDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[43].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            // Leave date at 45 and 46 ends the run of paired columns that began at slot 13,
            // seventeen pairs in all.
            if ((Original_dtmLeaveDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[45].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[46].Value = ((object)(Original_dtmLeaveDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[45].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            // Director is required, so slot 47 takes one value and the pairing parity flips. Flag
            // slots were odd from 13 to 45, and the director date pair that follows has its flag
            // at the even slot 48.
            this.Adapter.DeleteCommand.Parameters[47].Value = ((bool)(Original_blnDirector));
            if ((Original_dtmDirectorDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[48].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[49].Value = ((object)(Original_dtmDirectorDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[48].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            // Slots 50 and 51 are single bool slots. From here single slots and pairs interleave,
            // so the slot for a given column can only be found by counting the width (one or two)
            // of every column before it.
            this.Adapter.DeleteCommand.Parameters[50].Value = ((bool)(Original_blnApplyDirectorNIRules));
            this.Adapter.DeleteCommand.Parameters[51].Value = ((bool)(Original_blnClearDirectorBFNI));
            // The current tax code pair sits at 52 and 53. A null code sends 1 and DBNull; a
            // non-null code sends 0 and the string as given, with no case or format change.
            if ((Original_strCurTaxCode == null)) {
                this.Adapter.DeleteCommand.Parameters[52].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[52].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[53].Value = ((object)(Original_strCurTaxCode));
            }
            // Single slot 54 sits between the tax code pair and the calculation type pair, so the
            // calculation type flag lands at 55.
            this.Adapter.DeleteCommand.Parameters[54].Value = ((bool)(Original_blnCumulativeTaxBasis));
            if ((Original_lngCalculationType.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[55].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[56].Value = ((object)(Original_lngCalculationType.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[55].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            // The NI number pair sits at 57 and 58. As with every string pair, only a null
            // reference takes the flag-1 path.
            if ((Original_strNINumber == null)) {
                this.Adapter.DeleteCommand.Parameters[57].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[57].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[58].Value = ((object)(Original_strNINumber));
            }
            // Three consecutive required bools occupy 59, 60 and 61. This moves the next flag from
            // the odd slot 57 to the even slot 62.
            this.Adapter.DeleteCommand.Parameters[59].Value = ((bool)(Original_blnNIHoliday));
            this.Adapter.DeleteCommand.Parameters[60].Value = ((bool)(Original_blnNICodeChanged));
            this.Adapter.DeleteCommand.Parameters[61].Value = ((bool)(Original_blnProRataFirstPayment));
            if ((Original_lngProRataCalculationType.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[62].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[63].Value = ((object)(Original_lngProRataCalculationType.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[62].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            // Nullable double pairs carry the double as given. Pro-rata days worked at 65 and pay
            // rate at 67 are sent at whatever precision the caller passes, with no rounding here.
            if ((Original_dblProRataDaysWorked.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[64].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[65].Value = ((object)(Original_dblProRataDaysWorked.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[64].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPayRate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[66].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[67].Value = ((object)(Original_dblPayRate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[66].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            // Salaried is a single slot at 68, so the pay date pair begins at 69 and the standard
            // hours pair at 71.
            this.Adapter.DeleteCommand.Parameters[68].Value = ((bool)(Original_blnSalaried));
            if ((Original_dtmPayDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[69].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[70].Value = ((object)(Original_dtmPayDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[69].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            if ((Original_dblStdHours.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[71].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[72].Value = ((object)(Original_dblStdHours.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[71].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            // The overtime and student loan bools at 73 and 74 come just before five unbroken
            // nullable int pairs, 75 through 84, for the WM counters and the last pay status.
            this.Adapter.DeleteCommand.Parameters[73].Value = ((bool)(Original_blnPayOvertime));
            this.Adapter.DeleteCommand.Parameters[74].Value = ((bool)(Original_blnStudentLoan));
            if ((Original_lngCurTaxPeriodWM.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[75].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[76].Value = ((object)(Original_lngCurTaxPeriodWM.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[75].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[76].Value = global::System.DBNull.Value;
            }
            if ((Original_lngCurTaxAtWM.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[77].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[78].Value = ((object)(Original_lngCurTaxAtWM.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[77].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            if ((Original_lngLastPayWM.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[79].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[80].Value = ((object)(Original_lngLastPayWM.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[79].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            if ((Original_lngLastTaxWM.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[81].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[82].Value = ((object)(Original_lngLastTaxWM.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[81].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((Original_lngLastPayStatus.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[83].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[84].Value = ((object)(Original_lngLastPayStatus.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[83].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            // SSP allowed is a single slot at 85. The SSP start date pair then takes 86 and 87,
            // and the qualifying-days pair takes 88 and 89.
            this.Adapter.DeleteCommand.Parameters[85].Value = ((bool)(Original_blnSSPAllowed));
            if ((Original_dtmSSPStartDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[86].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[87].Value = ((object)(Original_dtmSSPStartDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[86].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[87].Value = global::System.DBNull.Value;
            }
            if ((Original_lngSSPQualifyingDays.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[88].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[89].Value = ((object)(Original_lngSSPQualifyingDays.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[88].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[89].Value = global::System.DBNull.Value;
            }
            // Single slot 90 comes before three nullable double pairs for the holiday figures at
            // 91 to 96.
            this.Adapter.DeleteCommand.Parameters[90].Value = ((bool)(Original_blnHolidayHours));
            if ((Original_dblHolsAllowance.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[91].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[92].Value = ((object)(Original_dblHolsAllowance.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[91].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            if ((Original_dblHolsTaken.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[93].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[94].Value = ((object)(Original_dblHolsTaken.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[93].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            if ((Original_dblHolidayGPPer.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[95].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[96].Value = ((object)(Original_dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[95].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            // Slot 97 is single; the two P45 amount pairs follow at 98 to 101.
            this.Adapter.DeleteCommand.Parameters[97].Value = ((bool)(Original_blnPensWks));
            if ((Original_dblP45GP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[98].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[99].Value = ((object)(Original_dblP45GP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[98].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[99].Value = global::System.DBNull.Value;
            }
            if ((Original_dblP45Tax.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[100].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[101].Value = ((object)(Original_dblP45Tax.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[100].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[101].Value = global::System.DBNull.Value;
            }
            // Three required bools fill 102 to 104 in a row, and the locked date pair then starts
            // at 105.
            this.Adapter.DeleteCommand.Parameters[102].Value = ((bool)(Original_blnPaid));
            this.Adapter.DeleteCommand.Parameters[103].Value = ((bool)(Original_blnIR35));
            this.Adapter.DeleteCommand.Parameters[104].Value = ((bool)(Original_blnLocked));
            if ((Original_dtmLockedDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[105].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[106].Value = ((object)(Original_dtmLockedDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[105].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            // Locked-by is a string pair at 107 and 108, following the date pair at 105 and 106.
            // Null and non-null are handled as for every earlier string.
            if ((Original_strLockedBy == null)) {
                this.Adapter.DeleteCommand.Parameters[107].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[107].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[108].Value = ((object)(Original_strLockedBy));
            }
            // Creation and modification dates are ordinary nullable date pairs at 109 to 112. This
            // method does not set or refresh them; it sends whatever originals the caller
            // supplies.
            if ((Original_dtmCreationDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[109].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[110].Value = ((object)(Original_dtmCreationDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[109].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmModificationDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[111].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[112].Value = ((object)(Original_dtmModificationDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[111].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            if ((Original_lngStartPayWM.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[113].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[114].Value = ((object)(Original_lngStartPayWM.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[113].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            // Salary at 115 and 116 is a nullable double. A salary of 25000.5 goes out as flag 0
            // and 25000.5, while no salary goes out as flag 1 and DBNull.
            if ((Original_dblSalary.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[115].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[116].Value = ((object)(Original_dblSalary.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[115].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            if ((Original_strIRPRNumber == null)) {
                this.Adapter.DeleteCommand.Parameters[117].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[117].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[118].Value = ((object)(Original_strIRPRNumber));
            }
            if ((Original_lngNoWeeksSSP.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[119].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[120].Value = ((object)(Original_lngNoWeeksSSP.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[119].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmLastPIWDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[121].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[122].Value = ((object)(Original_dtmLastPIWDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[121].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            // Three change and recalculation bools at 123 to 125 are sent as they are. After them,
            // six nullable double pairs for the BF and CF holiday credit figures run unbroken from
            // 126 to 137.
            this.Adapter.DeleteCommand.Parameters[123].Value = ((bool)(Original_blnHolCreditsChanged));
            this.Adapter.DeleteCommand.Parameters[124].Value = ((bool)(Original_blnHolDaysChanged));
            this.Adapter.DeleteCommand.Parameters[125].Value = ((bool)(Original_blnRecalcHolCredits));
            if ((Original_dblBFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[126].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[127].Value = ((object)(Original_dblBFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[126].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[128].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[129].Value = ((object)(Original_dblCFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[128].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[129].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[130].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[131].Value = ((object)(Original_dblBFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[130].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[131].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[132].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[133].Value = ((object)(Original_dblCFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[132].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[133].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[134].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[135].Value = ((object)(Original_dblBFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[134].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[136].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[137].Value = ((object)(Original_dblCFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[136].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            // The student loan start date pair at 138 and 139 is the last pair before the required
            // pay frequency slot.
            if ((Original_dtmStudentLoanStartDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[138].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[139].Value = ((object)(Original_dtmStudentLoanStartDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[138].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[139].Value = global::System.DBNull.Value;
            }
            // Pay frequency is a required int in single slot 140, unlike the nullable ints before
            // it. Any value, including zero, is sent, and there is no way to send a null original
            // for it.
            this.Adapter.DeleteCommand.Parameters[140].Value = ((int)(Original_lngFKLUPayFrequency));
            if ((Original_lngCityEmployeeCode.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[141].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[142].Value = ((object)(Original_lngCityEmployeeCode.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[141].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            // Three printed flags take 143 to 145, one slot each.
            this.Adapter.DeleteCommand.Parameters[143].Value = ((bool)(Original_blnP14P60Printed));
            this.Adapter.DeleteCommand.Parameters[144].Value = ((bool)(Original_blnIRRemittancePrinted));
            this.Adapter.DeleteCommand.Parameters[145].Value = ((bool)(Original_blnP60Printed));
            // The email password goes into slot 147 like any other string column, paired with its
            // flag at 146.
            if ((Original_strEmailPassword == null)) {
                this.Adapter.DeleteCommand.Parameters[146].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[147].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[146].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[147].Value = ((object)(Original_strEmailPassword));
            }
            if ((Original_lngPaymentType.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[148].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[149].Value = ((object)(Original_lngPaymentType.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[148].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[149].Value = global::System.DBNull.Value;
            }
            // Two required bools at 150 and 151 separate the payment type pair from the P45
            // entered date pair at 152.
            this.Adapter.DeleteCommand.Parameters[150].Value = ((bool)(Original_blnFurtherPaymentToBeMade));
            this.Adapter.DeleteCommand.Parameters[151].Value = ((bool)(Original_blnP38Sdeclaration));
            if ((Original_dtmP45EnteredDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[152].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[153].Value = ((object)(Original_dtmP45EnteredDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[152].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[153].Value = global::System.DBNull.Value;
            }
            // The P451 correlation ID and status are separate pairs at 154 to 157. Each column is
            // judged on its own, so a null correlation ID with a present status sends flag 1 for
            // the first pair and flag 0 for the second.
            if ((Original_strP451CorrelationID == null)) {
                this.Adapter.DeleteCommand.Parameters[154].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[155].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[154].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[155].Value = ((object)(Original_strP451CorrelationID));
            }
            if ((Original_strP451Status == null)) {
                this.Adapter.DeleteCommand.Parameters[156].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[157].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[156].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[157].Value = ((object)(Original_strP451Status));
            }
            // Slot 158 is single; the WNU correlation ID and status pairs follow at 159 to 162.
            this.Adapter.DeleteCommand.Parameters[158].Value = ((bool)(Original_blnWNUDue));
            if ((Original_strWNUCorrelationID == null)) {
                this.Adapter.DeleteCommand.Parameters[159].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[160].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[159].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[160].Value = ((object)(Original_strWNUCorrelationID));
            }
            if ((Original_strWNUStatus == null)) {
                this.Adapter.DeleteCommand.Parameters[161].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[162].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[161].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[162].Value = ((object)(Original_strWNUStatus));
            }
            // Five user-defined flags fill 163 to 167 as single bool slots, so setting or clearing
            // one changes only its own slot.
            this.Adapter.DeleteCommand.Parameters[163].Value = ((bool)(Original_blnUserDefinedFlag1));
            this.Adapter.DeleteCommand.Parameters[164].Value = ((bool)(Original_blnUserDefinedFlag2));
            this.Adapter.DeleteCommand.Parameters[165].Value = ((bool)(Original_blnUserDefinedFlag3));
            this.Adapter.DeleteCommand.Parameters[166].Value = ((bool)(Original_blnUserDefinedFlag4));
            this.Adapter.DeleteCommand.Parameters[167].Value = ((bool)(Original_blnUserDefinedFlag5));
            // The new tax code pair at 168 and 169 is handled separately from the current tax code
            // pair at 52 and 53. Both may be null or present independently.
            if ((Original_strNewTaxCode == null)) {
                this.Adapter.DeleteCommand.Parameters[168].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[169].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[168].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[169].Value = ((object)(Original_strNewTaxCode));
            }
            // Slot 170 holds the bool that goes with the new tax code. The effective date and
            // student loan stop date pairs follow at 171 to 174.
            this.Adapter.DeleteCommand.Parameters[170].Value = ((bool)(Original_blnNewTaxCodeTaxBasis));
            if ((Original_dtmNewTaxCodeEffectiveDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[171].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[172].Value = ((object)(Original_dtmNewTaxCodeEffectiveDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[171].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[172].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmSLoanStopDate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[173].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[174].Value = ((object)(Original_dtmSLoanStopDate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[173].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[174].Value = global::System.DBNull.Value;
            }
            // The P451 and WNU error text pairs sit at 175 to 178, away from their correlation ID
            // and status pairs above. The three columns of each group are therefore not next to
            // each other in slot order.
            if ((Original_strP451Error == null)) {
                this.Adapter.DeleteCommand.Parameters[175].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[176].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[175].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[176].Value = ((object)(Original_strP451Error));
            }
            if ((Original_strWNUError == null)) {
                this.Adapter.DeleteCommand.Parameters[177].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[178].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[177].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[178].Value = ((object)(Original_strWNUError));
            }
            if ((Original_strOldStaffNo == null)) {
                this.Adapter.DeleteCommand.Parameters[179].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[180].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[179].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[180].Value = ((object)(Original_strOldStaffNo));
            }
            // Subcontractor UTR and partnership UTR are both nullable doubles, at 181–182 and
            // 199–200. They follow the same flag-then-value layout as the other numeric pairs.
            if ((Original_dblSubContractorUTR.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[181].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[182].Value = ((object)(Original_dblSubContractorUTR.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[181].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[182].Value = global::System.DBNull.Value;
            }
            // Trading name, company registration number and verification number are three string
            // pairs filling 183 to 188, with no single slot between them.
            if ((Original_strTradingName == null)) {
                this.Adapter.DeleteCommand.Parameters[183].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[184].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[183].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[184].Value = ((object)(Original_strTradingName));
            }
            if ((Original_strCompanyRegistrationNumber == null)) {
                this.Adapter.DeleteCommand.Parameters[185].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[186].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[185].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[186].Value = ((object)(Original_strCompanyRegistrationNumber));
            }
            if ((Original_strSubcontractorVerificationNumber == null)) {
                this.Adapter.DeleteCommand.Parameters[187].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[188].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[187].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[188].Value = ((object)(Original_strSubcontractorVerificationNumber));
            }
            if ((Original_lngTaxTreatment.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[189].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[190].Value = ((object)(Original_lngTaxTreatment.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[189].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[190].Value = global::System.DBNull.Value;
            }
            // The CIS correlation ID, status and error are three consecutive string pairs at 191
            // to 196. This differs from the P451 and WNU groups, whose error pairs are placed
            // apart.
            if ((Original_strCISCorrelationID == null)) {
                this.Adapter.DeleteCommand.Parameters[191].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[192].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[191].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[192].Value = ((object)(Original_strCISCorrelationID));
            }
            if ((Original_strCISStatus == null)) {
                this.Adapter.DeleteCommand.Parameters[193].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[194].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[193].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[194].Value = ((object)(Original_strCISStatus));
            }
            if ((Original_strCISError == null)) {
                this.Adapter.DeleteCommand.Parameters[195].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[196].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[195].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[196].Value = ((object)(Original_strCISError));
            }
            if ((Original_lngBusinessType.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[197].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[198].Value = ((object)(Original_lngBusinessType.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[197].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[198].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPartnershipUTR.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[199].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[200].Value = ((object)(Original_dblPartnershipUTR.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[199].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[200].Value = global::System.DBNull.Value;
            }
            if ((Original_strPartnershipName == null)) {
                this.Adapter.DeleteCommand.Parameters[201].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[202].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[201].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[202].Value = ((object)(Original_strPartnershipName));
            }
            // Two required bools at 203 and 204 separate the partnership name pair from the HR
            // verification pair at 205.
            this.Adapter.DeleteCommand.Parameters[203].Value = ((bool)(Original_blnP6Details));
            this.Adapter.DeleteCommand.Parameters[204].Value = ((bool)(Original_blnSubcontractor));
            if ((Original_strHRVerificatioNo == null)) {
                this.Adapter.DeleteCommand.Parameters[205].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[206].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[205].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[206].Value = ((object)(Original_strHRVerificatioNo));
            }
            if ((Original_dtmP453Received.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[207].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[208].Value = ((object)(Original_dtmP453Received.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[207].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[208].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmP46Received.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[209].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[210].Value = ((object)(Original_dtmP46Received.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[209].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[210].Value = global::System.DBNull.Value;
            }
            // Spouse bereaved is single at 211. The P46 pension correlation, status and error
            // pairs run from 212 to 217.
            this.Adapter.DeleteCommand.Parameters[211].Value = ((bool)(Original_blnSpouseBereaved));
            if ((Original_strP46PenCorrId == null)) {
                this.Adapter.DeleteCommand.Parameters[212].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[213].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[212].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[213].Value = ((object)(Original_strP46PenCorrId));
            }
            if ((Original_strP46PenStatus == null)) {
                this.Adapter.DeleteCommand.Parameters[214].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[215].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[214].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[215].Value = ((object)(Original_strP46PenStatus));
            }
            if ((Original_strP46PenError == null)) {
                this.Adapter.DeleteCommand.Parameters[216].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[217].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[216].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[217].Value = ((object)(Original_strP46PenError));
            }
            // Slot 218 is single; the TUPE date and second phone number pairs follow at 219 to
            // 222.
            this.Adapter.DeleteCommand.Parameters[218].Value = ((bool)(Original_blnResetHolidayCredits));
            if ((Original_dtmTUPE.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[219].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[220].Value = ((object)(Original_dtmTUPE.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[219].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[220].Value = global::System.DBNull.Value;
            }
            if ((Original_strPhoneNumber2 == null)) {
                this.Adapter.DeleteCommand.Parameters[221].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[222].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.DeleteCommand.Parameters[221].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[222].Value = ((object)(Original_strPhoneNumber2));
            }
            // Apprentice is single at 223, so the effective tax code date pair begins at 224.
            this.Adapter.DeleteCommand.Parameters[223].Value = ((bool)(Original_blnApprentice));
            if ((Original_dtmEffectiveDateOfCurrentTaxCode.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[224].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[225].Value = ((object)(Original_dtmEffectiveDateOfCurrentTaxCode.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[224].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[225].Value = global::System.DBNull.Value;
            }
            // A nullable bool is treated like the other nullable value types: flag 0 with true or
            // false, or flag 1 with DBNull. Three distinct states therefore reach slots 226 and
            // 227.
            if ((Original_blnMigrationDone.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[226].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[227].Value = ((object)(Original_blnMigrationDone.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[226].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[227].Value = global::System.DBNull.Value;
            }
            // From here the layout changes. This string column has no flag slot, and a null
            // original is rejected with ArgumentNullException instead of being sent as DBNull. The
            // throw leaves slots 0 to 227 already written on the command. It happens before any
            // connection is opened, so nothing runs against the database.
            if ((Original_strOldIRPRNo == null)) {
                throw new global::System.ArgumentNullException("Original_strOldIRPRNo");
            }
            else {
                // Slot 228 takes the string with no flag before it, so the next column lands at
                // 229 rather than 230.
                this.Adapter.DeleteCommand.Parameters[228].Value = ((string)(Original_strOldIRPRNo));
            }
            // Passport number, foreign country and normal hours worked follow the same
            // required-string rule. A caller with no value for one of them must still pass a
            // non-null string, or the call stops here.
            if ((Original_strPassportNo == null)) {
                throw new global::System.ArgumentNullException("Original_strPassportNo");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[229].Value = ((string)(Original_strPassportNo));
            }
            if ((Original_strForeignCountry == null)) {
                throw new global::System.ArgumentNullException("Original_strForeignCountry");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[230].Value = ((string)(Original_strForeignCountry));
            }
            // Irregular payment takes single slot 231, between the foreign country and normal
            // hours strings.
            this.Adapter.DeleteCommand.Parameters[231].Value = ((bool)(Original_blnIrregularPayment));
            if ((Original_strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("Original_strNormalHoursWorked");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[232].Value = ((string)(Original_strNormalHoursWorked));
            }
            // Slot 233 gets the bool through an object cast instead of a bool cast. Either way,
            // the boxed bool stored in Value is the same.
            this.Adapter.DeleteCommand.Parameters[233].Value = ((object)(Original_blnFPSSubmitted));
            // The long-term sickness end date is a paired column, with its flag at 234 and its
            // value at 235. After it, only one more column, the taxable pay at 246, uses a pair.
            if ((Original_dtmLongTermSicknessenddate.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[234].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[235].Value = ((object)(Original_dtmLongTermSicknessenddate.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[234].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[235].Value = global::System.DBNull.Value;
            }
            // Non-nullable DateTime originals go into single slots from 236 on. Since a DateTime
            // cannot be null, a caller with no date must pass some DateTime, and the command
            // receives that exact value.
            this.Adapter.DeleteCommand.Parameters[236].Value = ((System.DateTime)(Original_dtmWorkerPostponeDate));
            this.Adapter.DeleteCommand.Parameters[237].Value = ((System.DateTime)(Original_dtmJobholderOptOut));
            this.Adapter.DeleteCommand.Parameters[238].Value = ((System.DateTime)(Original_dtmOptInEnrolment));
            // The NVR correlation ID and status are required strings at 239 and 240. Each throws
            // ArgumentNullException when null, after all earlier slots have been written.
            if ((Original_strNVRCorrID == null)) {
                throw new global::System.ArgumentNullException("Original_strNVRCorrID");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[239].Value = ((string)(Original_strNVRCorrID));
            }
            if ((Original_strNVRStatus == null)) {
                throw new global::System.ArgumentNullException("Original_strNVRStatus");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[240].Value = ((string)(Original_strNVRStatus));
            }
            // Slots 241 to 245 take one required bool, two ints and two more bools. The category
            // and scheme type codes pass with no range check.
            this.Adapter.DeleteCommand.Parameters[241].Value = ((bool)(Original_blnCasualWorker));
            this.Adapter.DeleteCommand.Parameters[242].Value = ((int)(Original_lngAECategory));
            this.Adapter.DeleteCommand.Parameters[243].Value = ((int)(Original_lngFKLUPensionSchemeType));
            this.Adapter.DeleteCommand.Parameters[244].Value = ((bool)(Original_blnExludedFromAE));
            this.Adapter.DeleteCommand.Parameters[245].Value = ((bool)(Original_blnEmpInQualifyingSchemePriorToStaging));
            // EYU taxable pay is the exception among the trailing columns. It is a nullable double
            // and still takes a pair, 246 and 247, after the long run of single slots has begun.
            if ((Original_dblEYUTaxablePay.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[246].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[247].Value = ((object)(Original_dblEYUTaxablePay.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[246].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[247].Value = global::System.DBNull.Value;
            }
            // Slots 248 to 255 mix required dates and bools, each one slot wide, so none of these
            // originals can be sent as null.
            this.Adapter.DeleteCommand.Parameters[248].Value = ((System.DateTime)(Original_dtmAssessAfterOptIn));
            this.Adapter.DeleteCommand.Parameters[249].Value = ((bool)(Original_blnEJTriggeredDuringQualifyingPension));
            this.Adapter.DeleteCommand.Parameters[250].Value = ((System.DateTime)(Original_dtmEmpPostponementEndDate));
            this.Adapter.DeleteCommand.Parameters[251].Value = ((System.DateTime)(Original_dtmDateEmpLastOptedOut));
            this.Adapter.DeleteCommand.Parameters[252].Value = ((System.DateTime)(Original_dtmDateEmpCeasedContribs));
            this.Adapter.DeleteCommand.Parameters[253].Value = ((bool)(Original_blnAlreadyInQualifyingScheme));
            this.Adapter.DeleteCommand.Parameters[254].Value = ((bool)(Original_blnActiveAEPension));
            this.Adapter.DeleteCommand.Parameters[255].Value = ((bool)(Original_blnImpracticalToReportWork));
            // The opt-out reference is a required string; a null throws before slot 256 is set.
            if ((Original_strOptoutRef == null)) {
                throw new global::System.ArgumentNullException("Original_strOptoutRef");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[256].Value = ((string)(Original_strOptoutRef));
            }
            // Slots 257 to 268 are all single: bools, dates, two ints and the qualifying earnings
            // double at 267.
            this.Adapter.DeleteCommand.Parameters[257].Value = ((bool)(Original_blnOldPayrollIDUnknown));
            this.Adapter.DeleteCommand.Parameters[258].Value = ((System.DateTime)(Original_dtmEJPostponementDate));
            this.Adapter.DeleteCommand.Parameters[259].Value = ((bool)(Original_blnQualTransferToAE));
            this.Adapter.DeleteCommand.Parameters[260].Value = ((bool)(Original_blnPostponementLetterReceived));
            this.Adapter.DeleteCommand.Parameters[261].Value = ((bool)(Original_blnPensionProviderNotifiedLeaver));
            this.Adapter.DeleteCommand.Parameters[262].Value = ((System.DateTime)(Original_dtmContractualEnrolment));
            this.Adapter.DeleteCommand.Parameters[263].Value = ((int)(Original_lngNOWPensionRecordType));
            this.Adapter.DeleteCommand.Parameters[264].Value = ((int)(Original_lngRetirementAge));
            this.Adapter.DeleteCommand.Parameters[265].Value = ((System.DateTime)(Original_dtmAESchemeJoinDate));
            this.Adapter.DeleteCommand.Parameters[266].Value = ((System.DateTime)(Original_dtmAEEmployeeEligibleDate));
            // Qualifying earnings is a plain double, so 0 is sent as 0 and cannot stand for a null
            // original.
            this.Adapter.DeleteCommand.Parameters[267].Value = ((double)(Original_dblQualifyingEarnings));
            this.Adapter.DeleteCommand.Parameters[268].Value = ((System.DateTime)(Original_dtmCategorisationDate));
            // VAT number is the last required string. A null throws here after 269 slots, 0 to
            // 268, have been written.
            if ((Original_strVATNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strVATNumber");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[269].Value = ((string)(Original_strVATNumber));
            }
            this.Adapter.DeleteCommand.Parameters[270].Value = ((System.DateTime)(Original_dtmDateSetToLeft));
            // The W-prefixed key values at 271 and 282 and the portal registration value at 284
            // are longs, while the other keys in this method are ints. Each cast matches its
            // argument type.
            this.Adapter.DeleteCommand.Parameters[271].Value = ((long)(Original_lngWPKEmployee));
            this.Adapter.DeleteCommand.Parameters[272].Value = ((System.DateTime)(Original_dtmBFAlreadyPayingIntoAEScheme));
            this.Adapter.DeleteCommand.Parameters[273].Value = ((System.DateTime)(Original_dtmBFAlreadyPayingIntoQualifyingScheme));
            // Three already-paid pension amounts fill 274 to 276 as required doubles.
            this.Adapter.DeleteCommand.Parameters[274].Value = ((double)(Original_dblAlreadyPaidEEPension));
            this.Adapter.DeleteCommand.Parameters[275].Value = ((double)(Original_dblAlreadyPaidERPension));
            this.Adapter.DeleteCommand.Parameters[276].Value = ((double)(Original_dblAlreadyPaidAVCPension));
            // The lngenm values at 277, 279 and 281 are plain ints. Whatever integer the caller
            // passes is sent, with no enum conversion here.
            this.Adapter.DeleteCommand.Parameters[277].Value = ((int)(Original_lngenmPortalRowStatus));
            this.Adapter.DeleteCommand.Parameters[278].Value = ((System.DateTime)(Original_dtmEnrolWorkersSubmissionSent));
            this.Adapter.DeleteCommand.Parameters[279].Value = ((int)(Original_lngenmStudentLoanPlanType));
            this.Adapter.DeleteCommand.Parameters[280].Value = ((System.DateTime)(Original_dtmApprenticeshipEndDate));
            this.Adapter.DeleteCommand.Parameters[281].Value = ((int)(Original_lngenm3YearReenromentStatus));
            this.Adapter.DeleteCommand.Parameters[282].Value = ((long)(Original_lngWFKCompany));
            this.Adapter.DeleteCommand.Parameters[283].Value = ((bool)(Original_blnNoPostponement));
            this.Adapter.DeleteCommand.Parameters[284].Value = ((long)(Original_lngWFKPortalRegistration));
            this.Adapter.DeleteCommand.Parameters[285].Value = ((bool)(Original_blnLeaverSubmittedToPensionSync));
            // Slots 286 to 290 close the list. Slot 290 is the last index written, so
            // DeleteCommand must hold at least 291 parameters or indexing it throws.
            this.Adapter.DeleteCommand.Parameters[286].Value = ((int)(Original_lngFKPensionSyncTransactionWhereLeaverSubmitted));
            this.Adapter.DeleteCommand.Parameters[287].Value = ((int)(Original_lngPeriodAEAssessWorkersTurnedOn));
            this.Adapter.DeleteCommand.Parameters[288].Value = ((int)(Original_lngOptOutViaAPI));
            this.Adapter.DeleteCommand.Parameters[289].Value = ((double)(Original_dblTaxableBenefitsYTD));
            this.Adapter.DeleteCommand.Parameters[290].Value = ((System.DateTime)(Original_dtmDateAEAssessWorkersTurnedOn));
            // The state is captured before opening so the finally block can tell whether this
            // method or the caller opened the connection.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            // The test masks with ConnectionState.Open instead of comparing for equality. A state
            // that combines Open with Executing or Fetching therefore still counts as open and is
            // not opened twice.
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // Opening happens outside the try block. If Open throws, there is nothing to close
                // and the exception passes straight to the caller.
                this.Adapter.DeleteCommand.Connection.Open();
            }
            int returnValue;
            try {
                // ExecuteNonQuery returns the number of rows the command affected. A result of 0
                // means the command affected no row, and nothing here throws for that, so the
                // caller must check it.
                returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
            }
            finally {
                // Only a connection that was Closed before the call is closed again. A connection
                // the caller left open, for example to run several commands or a transaction on
                // it, stays open after this returns, even when the command throws.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.DeleteCommand.Connection.Close();
                }
            }
            // The count is returned unchanged; this method does not compare it with 1 or raise an
            // error when it differs.
            return returnValue;
        }
    }
}

#pragma warning restore 1591
