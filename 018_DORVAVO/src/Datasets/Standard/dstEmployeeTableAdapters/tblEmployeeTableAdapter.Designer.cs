namespace DORVAVO.Datasets.Standard.dstEmployeeTableAdapters {
    public partial class tblEmployeeTableAdapter : global::System.ComponentModel.Component {
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Insert(int lngFKCompany, int lngFKBankAccount, int lngFKDivision, int lngFKDepartment, int lngFKLocation, int lngFKLUTitle, int lngFKLUNICode, int lngFKLUPayrollStatus, int lngFKLUPaymentMethod, int lngFKLUVPDBName, bool blnRecLock, bool blnQPayMode, string strStaffNo, string strCostCode, string strSurname, string strForenames, string strSalutation, global::System.Nullable<int> lngGender, string strEmailAddress, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strPhoneNumber, global::System.Nullable<int> lngMaritalStatus, global::System.Nullable<global::System.DateTime> dtmDOB, global::System.Nullable<global::System.DateTime> dtmJoinDate, global::System.Nullable<global::System.DateTime> dtmLeaveDate, bool blnDirector, global::System.Nullable<global::System.DateTime> dtmDirectorDate, bool blnApplyDirectorNIRules, bool blnClearDirectorBFNI, string strCurTaxCode, bool blnCumulativeTaxBasis, global::System.Nullable<int> lngCalculationType, string strNINumber, bool blnNIHoliday, bool blnNICodeChanged, bool blnProRataFirstPayment, global::System.Nullable<int> lngProRataCalculationType, global::System.Nullable<double> dblProRataDaysWorked, global::System.Nullable<double> dblPayRate, bool blnSalaried, global::System.Nullable<global::System.DateTime> dtmPayDate, global::System.Nullable<double> dblStdHours, bool blnPayOvertime, bool blnStudentLoan, global::System.Nullable<int> lngCurTaxPeriodWM, global::System.Nullable<int> lngCurTaxAtWM, global::System.Nullable<int> lngLastPayWM, global::System.Nullable<int> lngLastTaxWM, global::System.Nullable<int> lngLastPayStatus, bool blnSSPAllowed, global::System.Nullable<global::System.DateTime> dtmSSPStartDate, global::System.Nullable<int> lngSSPQualifyingDays, bool blnHolidayHours, global::System.Nullable<double> dblHolsAllowance, global::System.Nullable<double> dblHolsTaken, global::System.Nullable<double> dblHolidayGPPer, bool blnPensWks, global::System.Nullable<double> dblP45GP, global::System.Nullable<double> dblP45Tax, bool blnPaid, bool blnIR35, string strNotes, bool blnLocked, global::System.Nullable<global::System.DateTime> dtmLockedDate, string strLockedBy, global::System.Nullable<global::System.DateTime> dtmCreationDate, global::System.Nullable<global::System.DateTime> dtmModificationDate, global::System.Nullable<int> lngStartPayWM, global::System.Nullable<double> dblSalary, string strIRPRNumber, global::System.Nullable<int> lngNoWeeksSSP, global::System.Nullable<global::System.DateTime> dtmLastPIWDate, bool blnHolCreditsChanged, bool blnHolDaysChanged, bool blnRecalcHolCredits, global::System.Nullable<double> dblBFHolidayCreditsAccrued, global::System.Nullable<double> dblCFHolidayCreditsAccrued, global::System.Nullable<double> dblBFHolidayCreditsTaken, global::System.Nullable<double> dblCFHolidayCreditsTaken, global::System.Nullable<double> dblBFHolidayCreditsAdjustment, global::System.Nullable<double> dblCFHolidayCreditsAdjustment, global::System.Nullable<global::System.DateTime> dtmStudentLoanStartDate, int lngFKLUPayFrequency, global::System.Nullable<int> lngCityEmployeeCode, bool blnP14P60Printed, bool blnIRRemittancePrinted, bool blnP60Printed, string strEmailPassword, global::System.Nullable<int> lngPaymentType, bool blnFurtherPaymentToBeMade, bool blnP38Sdeclaration, global::System.Nullable<global::System.DateTime> dtmP45EnteredDate, string strP451CorrelationID, string strP451Status, bool blnWNUDue, string strWNUCorrelationID, string strWNUStatus, bool blnUserDefinedFlag1, bool blnUserDefinedFlag2, bool blnUserDefinedFlag3, bool blnUserDefinedFlag4, bool blnUserDefinedFlag5, string strNewTaxCode, bool blnNewTaxCodeTaxBasis, global::System.Nullable<global::System.DateTime> dtmNewTaxCodeEffectiveDate, global::System.Nullable<global::System.DateTime> dtmSLoanStopDate, string strP451Error, string strWNUError, string strOldStaffNo, global::System.Nullable<double> dblSubContractorUTR, string strTradingName, string strCompanyRegistrationNumber, string strSubcontractorVerificationNumber, global::System.Nullable<int> lngTaxTreatment, string strCISCorrelationID, string strCISStatus, string strCISError, global::System.Nullable<int> lngBusinessType, global::System.Nullable<double> dblPartnershipUTR, string strPartnershipName, bool blnP6Details, bool blnSubcontractor, string strHRVerificatioNo, global::System.Nullable<global::System.DateTime> dtmP453Received, global::System.Nullable<global::System.DateTime> dtmP46Received, bool blnSpouseBereaved, string strP46PenCorrId, string strP46PenStatus, string strP46PenError, bool blnResetHolidayCredits, global::System.Nullable<global::System.DateTime> dtmTUPE, string strPhoneNumber2, bool blnApprentice, global::System.Nullable<global::System.DateTime> dtmEffectiveDateOfCurrentTaxCode, global::System.Nullable<bool> blnMigrationDone, string strOldIRPRNo, string strPassportNo, string strForeignCountry, bool blnIrregularPayment, string strNormalHoursWorked, bool blnFPSSubmitted, global::System.Nullable<global::System.DateTime> dtmLongTermSicknessenddate, System.DateTime dtmWorkerPostponeDate, System.DateTime dtmJobholderOptOut, System.DateTime dtmOptInEnrolment, string strNVRCorrID, string strNVRStatus, bool blnCasualWorker, int lngAECategory, int lngFKLUPensionSchemeType, bool blnExludedFromAE, bool blnEmpInQualifyingSchemePriorToStaging, global::System.Nullable<double> dblEYUTaxablePay, System.DateTime dtmAssessAfterOptIn, bool blnEJTriggeredDuringQualifyingPension, System.DateTime dtmEmpPostponementEndDate, System.DateTime dtmDateEmpLastOptedOut, System.DateTime dtmDateEmpCeasedContribs, bool blnAlreadyInQualifyingScheme, bool blnActiveAEPension, bool blnImpracticalToReportWork, string strOptoutRef, bool blnOldPayrollIDUnknown, System.DateTime dtmEJPostponementDate, bool blnQualTransferToAE, bool blnPostponementLetterReceived, bool blnPensionProviderNotifiedLeaver, System.DateTime dtmContractualEnrolment, int lngNOWPensionRecordType, int lngRetirementAge, System.DateTime dtmAESchemeJoinDate, System.DateTime dtmAEEmployeeEligibleDate, double dblQualifyingEarnings, System.DateTime dtmCategorisationDate, string strVATNumber, System.DateTime dtmDateSetToLeft, long lngWPKEmployee, System.DateTime dtmBFAlreadyPayingIntoAEScheme, System.DateTime dtmBFAlreadyPayingIntoQualifyingScheme, double dblAlreadyPaidEEPension, double dblAlreadyPaidERPension, double dblAlreadyPaidAVCPension, int lngenmPortalRowStatus, System.DateTime dtmEnrolWorkersSubmissionSent, int lngenmStudentLoanPlanType, System.DateTime dtmApprenticeshipEndDate, int lngenm3YearReenromentStatus, long lngWFKCompany, string strAutoEnrolmentNotes, bool blnNoPostponement, long lngWFKPortalRegistration, bool blnLeaverSubmittedToPensionSync, int lngFKPensionSyncTransactionWhereLeaverSubmitted, int lngPeriodAEAssessWorkersTurnedOn, int lngOptOutViaAPI, double dblTaxableBenefitsYTD, System.DateTime dtmDateAEAssessWorkersTurnedOn) {
            this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKCompany));
            this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKBankAccount));
            this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKDivision));
            this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKDepartment));
            this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngFKLocation));
            this.Adapter.InsertCommand.Parameters[5].Value = ((int)(lngFKLUTitle));
            this.Adapter.InsertCommand.Parameters[6].Value = ((int)(lngFKLUNICode));
            this.Adapter.InsertCommand.Parameters[7].Value = ((int)(lngFKLUPayrollStatus));
            this.Adapter.InsertCommand.Parameters[8].Value = ((int)(lngFKLUPaymentMethod));
            this.Adapter.InsertCommand.Parameters[9].Value = ((int)(lngFKLUVPDBName));
            this.Adapter.InsertCommand.Parameters[10].Value = ((bool)(blnRecLock));
            this.Adapter.InsertCommand.Parameters[11].Value = ((bool)(blnQPayMode));
            if ((strStaffNo == null)) {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = ((string)(strStaffNo));
            }
            if ((strCostCode == null)) {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = ((string)(strCostCode));
            }
            if ((strSurname == null)) {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = ((string)(strSurname));
            }
            if ((strForenames == null)) {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = ((string)(strForenames));
            }
            if ((strSalutation == null)) {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = ((string)(strSalutation));
            }
            if ((lngGender.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((int)(lngGender.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((strEmailAddress == null)) {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = ((string)(strEmailAddress));
            }
            if ((strAddress1 == null)) {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = ((string)(strAddress1));
            }
            if ((strAddress2 == null)) {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = ((string)(strAddress2));
            }
            if ((strAddress3 == null)) {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = ((string)(strAddress3));
            }
            if ((strAddress4 == null)) {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = ((string)(strAddress4));
            }
            if ((strPostcode == null)) {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = ((string)(strPostcode));
            }
            if ((strPhoneNumber == null)) {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = ((string)(strPhoneNumber));
            }
            if ((lngMaritalStatus.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((int)(lngMaritalStatus.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dtmDOB.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((System.DateTime)(dtmDOB.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dtmJoinDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((System.DateTime)(dtmJoinDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dtmLeaveDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((System.DateTime)(dtmLeaveDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[29].Value = ((bool)(blnDirector));
            if ((dtmDirectorDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((System.DateTime)(dtmDirectorDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[31].Value = ((bool)(blnApplyDirectorNIRules));
            this.Adapter.InsertCommand.Parameters[32].Value = ((bool)(blnClearDirectorBFNI));
            if ((strCurTaxCode == null)) {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = ((string)(strCurTaxCode));
            }
            this.Adapter.InsertCommand.Parameters[34].Value = ((bool)(blnCumulativeTaxBasis));
            if ((lngCalculationType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((int)(lngCalculationType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((strNINumber == null)) {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = ((string)(strNINumber));
            }
            this.Adapter.InsertCommand.Parameters[37].Value = ((bool)(blnNIHoliday));
            this.Adapter.InsertCommand.Parameters[38].Value = ((bool)(blnNICodeChanged));
            this.Adapter.InsertCommand.Parameters[39].Value = ((bool)(blnProRataFirstPayment));
            if ((lngProRataCalculationType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((int)(lngProRataCalculationType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((dblProRataDaysWorked.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((double)(dblProRataDaysWorked.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblPayRate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((double)(dblPayRate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[43].Value = ((bool)(blnSalaried));
            if ((dtmPayDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((System.DateTime)(dtmPayDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dblStdHours.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[45].Value = ((double)(dblStdHours.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[46].Value = ((bool)(blnPayOvertime));
            this.Adapter.InsertCommand.Parameters[47].Value = ((bool)(blnStudentLoan));
            if ((lngCurTaxPeriodWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((int)(lngCurTaxPeriodWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((lngCurTaxAtWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[49].Value = ((int)(lngCurTaxAtWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((lngLastPayWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((int)(lngLastPayWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((lngLastTaxWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((int)(lngLastTaxWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((lngLastPayStatus.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((int)(lngLastPayStatus.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[53].Value = ((bool)(blnSSPAllowed));
            if ((dtmSSPStartDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((System.DateTime)(dtmSSPStartDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((lngSSPQualifyingDays.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((int)(lngSSPQualifyingDays.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[56].Value = ((bool)(blnHolidayHours));
            if ((dblHolsAllowance.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[57].Value = ((double)(dblHolsAllowance.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            if ((dblHolsTaken.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[58].Value = ((double)(dblHolsTaken.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((dblHolidayGPPer.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[59].Value = ((double)(dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[60].Value = ((bool)(blnPensWks));
            if ((dblP45GP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[61].Value = ((double)(dblP45GP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dblP45Tax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[62].Value = ((double)(dblP45Tax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[63].Value = ((bool)(blnPaid));
            this.Adapter.InsertCommand.Parameters[64].Value = ((bool)(blnIR35));
            if ((strNotes == null)) {
                this.Adapter.InsertCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[65].Value = ((string)(strNotes));
            }
            this.Adapter.InsertCommand.Parameters[66].Value = ((bool)(blnLocked));
            if ((dtmLockedDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[67].Value = ((System.DateTime)(dtmLockedDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((strLockedBy == null)) {
                this.Adapter.InsertCommand.Parameters[68].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[68].Value = ((string)(strLockedBy));
            }
            if ((dtmCreationDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[69].Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((dtmModificationDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[70].Value = ((System.DateTime)(dtmModificationDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            if ((lngStartPayWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[71].Value = ((int)(lngStartPayWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[71].Value = global::System.DBNull.Value;
            }
            if ((dblSalary.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[72].Value = ((double)(dblSalary.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            if ((strIRPRNumber == null)) {
                this.Adapter.InsertCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[73].Value = ((string)(strIRPRNumber));
            }
            if ((lngNoWeeksSSP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[74].Value = ((int)(lngNoWeeksSSP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((dtmLastPIWDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[75].Value = ((System.DateTime)(dtmLastPIWDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[76].Value = ((bool)(blnHolCreditsChanged));
            this.Adapter.InsertCommand.Parameters[77].Value = ((bool)(blnHolDaysChanged));
            this.Adapter.InsertCommand.Parameters[78].Value = ((bool)(blnRecalcHolCredits));
            if ((dblBFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[79].Value = ((double)(dblBFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[79].Value = global::System.DBNull.Value;
            }
            if ((dblCFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[80].Value = ((double)(dblCFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            if ((dblBFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[81].Value = ((double)(dblBFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[81].Value = global::System.DBNull.Value;
            }
            if ((dblCFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[82].Value = ((double)(dblCFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((dblBFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[83].Value = ((double)(dblBFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            if ((dblCFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[84].Value = ((double)(dblCFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            if ((dtmStudentLoanStartDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[85].Value = ((System.DateTime)(dtmStudentLoanStartDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[86].Value = ((int)(lngFKLUPayFrequency));
            if ((lngCityEmployeeCode.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[87].Value = ((int)(lngCityEmployeeCode.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[87].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[88].Value = ((bool)(blnP14P60Printed));
            this.Adapter.InsertCommand.Parameters[89].Value = ((bool)(blnIRRemittancePrinted));
            this.Adapter.InsertCommand.Parameters[90].Value = ((bool)(blnP60Printed));
            if ((strEmailPassword == null)) {
                this.Adapter.InsertCommand.Parameters[91].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[91].Value = ((string)(strEmailPassword));
            }
            if ((lngPaymentType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[92].Value = ((int)(lngPaymentType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[93].Value = ((bool)(blnFurtherPaymentToBeMade));
            this.Adapter.InsertCommand.Parameters[94].Value = ((bool)(blnP38Sdeclaration));
            if ((dtmP45EnteredDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[95].Value = ((System.DateTime)(dtmP45EnteredDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[95].Value = global::System.DBNull.Value;
            }
            if ((strP451CorrelationID == null)) {
                this.Adapter.InsertCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[96].Value = ((string)(strP451CorrelationID));
            }
            if ((strP451Status == null)) {
                this.Adapter.InsertCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[97].Value = ((string)(strP451Status));
            }
            this.Adapter.InsertCommand.Parameters[98].Value = ((bool)(blnWNUDue));
            if ((strWNUCorrelationID == null)) {
                this.Adapter.InsertCommand.Parameters[99].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[99].Value = ((string)(strWNUCorrelationID));
            }
            if ((strWNUStatus == null)) {
                this.Adapter.InsertCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[100].Value = ((string)(strWNUStatus));
            }
            this.Adapter.InsertCommand.Parameters[101].Value = ((bool)(blnUserDefinedFlag1));
            this.Adapter.InsertCommand.Parameters[102].Value = ((bool)(blnUserDefinedFlag2));
            this.Adapter.InsertCommand.Parameters[103].Value = ((bool)(blnUserDefinedFlag3));
            this.Adapter.InsertCommand.Parameters[104].Value = ((bool)(blnUserDefinedFlag4));
            this.Adapter.InsertCommand.Parameters[105].Value = ((bool)(blnUserDefinedFlag5));
            if ((strNewTaxCode == null)) {
                this.Adapter.InsertCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[106].Value = ((string)(strNewTaxCode));
            }
            this.Adapter.InsertCommand.Parameters[107].Value = ((bool)(blnNewTaxCodeTaxBasis));
            if ((dtmNewTaxCodeEffectiveDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[108].Value = ((System.DateTime)(dtmNewTaxCodeEffectiveDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            if ((dtmSLoanStopDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[109].Value = ((System.DateTime)(dtmSLoanStopDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            if ((strP451Error == null)) {
                this.Adapter.InsertCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[110].Value = ((string)(strP451Error));
            }
            if ((strWNUError == null)) {
                this.Adapter.InsertCommand.Parameters[111].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[111].Value = ((string)(strWNUError));
            }
            if ((strOldStaffNo == null)) {
                this.Adapter.InsertCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[112].Value = ((string)(strOldStaffNo));
            }
            if ((dblSubContractorUTR.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[113].Value = ((double)(dblSubContractorUTR.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            if ((strTradingName == null)) {
                this.Adapter.InsertCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[114].Value = ((string)(strTradingName));
            }
            if ((strCompanyRegistrationNumber == null)) {
                this.Adapter.InsertCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[115].Value = ((string)(strCompanyRegistrationNumber));
            }
            if ((strSubcontractorVerificationNumber == null)) {
                this.Adapter.InsertCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[116].Value = ((string)(strSubcontractorVerificationNumber));
            }
            if ((lngTaxTreatment.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[117].Value = ((int)(lngTaxTreatment.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            if ((strCISCorrelationID == null)) {
                this.Adapter.InsertCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[118].Value = ((string)(strCISCorrelationID));
            }
            if ((strCISStatus == null)) {
                this.Adapter.InsertCommand.Parameters[119].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[119].Value = ((string)(strCISStatus));
            }
            if ((strCISError == null)) {
                this.Adapter.InsertCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[120].Value = ((string)(strCISError));
            }
            if ((lngBusinessType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[121].Value = ((int)(lngBusinessType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[121].Value = global::System.DBNull.Value;
            }
            if ((dblPartnershipUTR.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[122].Value = ((double)(dblPartnershipUTR.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            if ((strPartnershipName == null)) {
                this.Adapter.InsertCommand.Parameters[123].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[123].Value = ((string)(strPartnershipName));
            }
            this.Adapter.InsertCommand.Parameters[124].Value = ((bool)(blnP6Details));
            this.Adapter.InsertCommand.Parameters[125].Value = ((bool)(blnSubcontractor));
            if ((strHRVerificatioNo == null)) {
                this.Adapter.InsertCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[126].Value = ((string)(strHRVerificatioNo));
            }
            if ((dtmP453Received.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[127].Value = ((System.DateTime)(dtmP453Received.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            if ((dtmP46Received.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[128].Value = ((System.DateTime)(dtmP46Received.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[129].Value = ((bool)(blnSpouseBereaved));
            if ((strP46PenCorrId == null)) {
                this.Adapter.InsertCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[130].Value = ((string)(strP46PenCorrId));
            }
            if ((strP46PenStatus == null)) {
                this.Adapter.InsertCommand.Parameters[131].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[131].Value = ((string)(strP46PenStatus));
            }
            if ((strP46PenError == null)) {
                this.Adapter.InsertCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[132].Value = ((string)(strP46PenError));
            }
            this.Adapter.InsertCommand.Parameters[133].Value = ((bool)(blnResetHolidayCredits));
            if ((dtmTUPE.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[134].Value = ((System.DateTime)(dtmTUPE.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            if ((strPhoneNumber2 == null)) {
                this.Adapter.InsertCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[135].Value = ((string)(strPhoneNumber2));
            }
            this.Adapter.InsertCommand.Parameters[136].Value = ((bool)(blnApprentice));
            if ((dtmEffectiveDateOfCurrentTaxCode.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[137].Value = ((System.DateTime)(dtmEffectiveDateOfCurrentTaxCode.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            if ((blnMigrationDone.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[138].Value = ((bool)(blnMigrationDone.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            if ((strOldIRPRNo == null)) {
                throw new global::System.ArgumentNullException("strOldIRPRNo");
            }
            else {
                this.Adapter.InsertCommand.Parameters[139].Value = ((string)(strOldIRPRNo));
            }
            if ((strPassportNo == null)) {
                throw new global::System.ArgumentNullException("strPassportNo");
            }
            else {
                this.Adapter.InsertCommand.Parameters[140].Value = ((string)(strPassportNo));
            }
            if ((strForeignCountry == null)) {
                throw new global::System.ArgumentNullException("strForeignCountry");
            }
            else {
                this.Adapter.InsertCommand.Parameters[141].Value = ((string)(strForeignCountry));
            }
            this.Adapter.InsertCommand.Parameters[142].Value = ((bool)(blnIrregularPayment));
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                this.Adapter.InsertCommand.Parameters[143].Value = ((string)(strNormalHoursWorked));
            }
            this.Adapter.InsertCommand.Parameters[144].Value = ((bool)(blnFPSSubmitted));
            if ((dtmLongTermSicknessenddate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[145].Value = ((System.DateTime)(dtmLongTermSicknessenddate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[145].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[146].Value = ((System.DateTime)(dtmWorkerPostponeDate));
            this.Adapter.InsertCommand.Parameters[147].Value = ((System.DateTime)(dtmJobholderOptOut));
            this.Adapter.InsertCommand.Parameters[148].Value = ((System.DateTime)(dtmOptInEnrolment));
            if ((strNVRCorrID == null)) {
                throw new global::System.ArgumentNullException("strNVRCorrID");
            }
            else {
                this.Adapter.InsertCommand.Parameters[149].Value = ((string)(strNVRCorrID));
            }
            if ((strNVRStatus == null)) {
                throw new global::System.ArgumentNullException("strNVRStatus");
            }
            else {
                this.Adapter.InsertCommand.Parameters[150].Value = ((string)(strNVRStatus));
            }
            this.Adapter.InsertCommand.Parameters[151].Value = ((bool)(blnCasualWorker));
            this.Adapter.InsertCommand.Parameters[152].Value = ((int)(lngAECategory));
            this.Adapter.InsertCommand.Parameters[153].Value = ((int)(lngFKLUPensionSchemeType));
            this.Adapter.InsertCommand.Parameters[154].Value = ((bool)(blnExludedFromAE));
            this.Adapter.InsertCommand.Parameters[155].Value = ((bool)(blnEmpInQualifyingSchemePriorToStaging));
            if ((dblEYUTaxablePay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[156].Value = ((double)(dblEYUTaxablePay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[157].Value = ((System.DateTime)(dtmAssessAfterOptIn));
            this.Adapter.InsertCommand.Parameters[158].Value = ((bool)(blnEJTriggeredDuringQualifyingPension));
            this.Adapter.InsertCommand.Parameters[159].Value = ((System.DateTime)(dtmEmpPostponementEndDate));
            this.Adapter.InsertCommand.Parameters[160].Value = ((System.DateTime)(dtmDateEmpLastOptedOut));
            this.Adapter.InsertCommand.Parameters[161].Value = ((System.DateTime)(dtmDateEmpCeasedContribs));
            this.Adapter.InsertCommand.Parameters[162].Value = ((bool)(blnAlreadyInQualifyingScheme));
            this.Adapter.InsertCommand.Parameters[163].Value = ((bool)(blnActiveAEPension));
            this.Adapter.InsertCommand.Parameters[164].Value = ((bool)(blnImpracticalToReportWork));
            if ((strOptoutRef == null)) {
                throw new global::System.ArgumentNullException("strOptoutRef");
            }
            else {
                this.Adapter.InsertCommand.Parameters[165].Value = ((string)(strOptoutRef));
            }
            this.Adapter.InsertCommand.Parameters[166].Value = ((bool)(blnOldPayrollIDUnknown));
            this.Adapter.InsertCommand.Parameters[167].Value = ((System.DateTime)(dtmEJPostponementDate));
            this.Adapter.InsertCommand.Parameters[168].Value = ((bool)(blnQualTransferToAE));
            this.Adapter.InsertCommand.Parameters[169].Value = ((bool)(blnPostponementLetterReceived));
            this.Adapter.InsertCommand.Parameters[170].Value = ((bool)(blnPensionProviderNotifiedLeaver));
            this.Adapter.InsertCommand.Parameters[171].Value = ((System.DateTime)(dtmContractualEnrolment));
            this.Adapter.InsertCommand.Parameters[172].Value = ((int)(lngNOWPensionRecordType));
            this.Adapter.InsertCommand.Parameters[173].Value = ((int)(lngRetirementAge));
            this.Adapter.InsertCommand.Parameters[174].Value = ((System.DateTime)(dtmAESchemeJoinDate));
            this.Adapter.InsertCommand.Parameters[175].Value = ((System.DateTime)(dtmAEEmployeeEligibleDate));
            this.Adapter.InsertCommand.Parameters[176].Value = ((double)(dblQualifyingEarnings));
            this.Adapter.InsertCommand.Parameters[177].Value = ((System.DateTime)(dtmCategorisationDate));
            if ((strVATNumber == null)) {
                throw new global::System.ArgumentNullException("strVATNumber");
            }
            else {
                this.Adapter.InsertCommand.Parameters[178].Value = ((string)(strVATNumber));
            }
            this.Adapter.InsertCommand.Parameters[179].Value = ((System.DateTime)(dtmDateSetToLeft));
            this.Adapter.InsertCommand.Parameters[180].Value = ((long)(lngWPKEmployee));
            this.Adapter.InsertCommand.Parameters[181].Value = ((System.DateTime)(dtmBFAlreadyPayingIntoAEScheme));
            this.Adapter.InsertCommand.Parameters[182].Value = ((System.DateTime)(dtmBFAlreadyPayingIntoQualifyingScheme));
            this.Adapter.InsertCommand.Parameters[183].Value = ((double)(dblAlreadyPaidEEPension));
            this.Adapter.InsertCommand.Parameters[184].Value = ((double)(dblAlreadyPaidERPension));
            this.Adapter.InsertCommand.Parameters[185].Value = ((double)(dblAlreadyPaidAVCPension));
            this.Adapter.InsertCommand.Parameters[186].Value = ((int)(lngenmPortalRowStatus));
            this.Adapter.InsertCommand.Parameters[187].Value = ((System.DateTime)(dtmEnrolWorkersSubmissionSent));
            this.Adapter.InsertCommand.Parameters[188].Value = ((int)(lngenmStudentLoanPlanType));
            this.Adapter.InsertCommand.Parameters[189].Value = ((System.DateTime)(dtmApprenticeshipEndDate));
            this.Adapter.InsertCommand.Parameters[190].Value = ((int)(lngenm3YearReenromentStatus));
            this.Adapter.InsertCommand.Parameters[191].Value = ((long)(lngWFKCompany));
            if ((strAutoEnrolmentNotes == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentNotes");
            }
            else {
                this.Adapter.InsertCommand.Parameters[192].Value = ((string)(strAutoEnrolmentNotes));
            }
            this.Adapter.InsertCommand.Parameters[193].Value = ((bool)(blnNoPostponement));
            this.Adapter.InsertCommand.Parameters[194].Value = ((long)(lngWFKPortalRegistration));
            this.Adapter.InsertCommand.Parameters[195].Value = ((bool)(blnLeaverSubmittedToPensionSync));
            this.Adapter.InsertCommand.Parameters[196].Value = ((int)(lngFKPensionSyncTransactionWhereLeaverSubmitted));
            this.Adapter.InsertCommand.Parameters[197].Value = ((int)(lngPeriodAEAssessWorkersTurnedOn));
            this.Adapter.InsertCommand.Parameters[198].Value = ((int)(lngOptOutViaAPI));
            this.Adapter.InsertCommand.Parameters[199].Value = ((double)(dblTaxableBenefitsYTD));
            this.Adapter.InsertCommand.Parameters[200].Value = ((System.DateTime)(dtmDateAEAssessWorkersTurnedOn));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
