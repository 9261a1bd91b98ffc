/*
 * Writes one employee row back to the database by running the adapter's update command once with
 * values passed as separate arguments, not as a data row. Update fills the command's parameters by
 * position, indexes 0 to 484, in a fixed order: new column values first (0 to 196), then the
 * Original_ values (197 to 483), then lngPKEmployee in the last slot. Missing new values become
 * DBNull. Most Original_ values that can be missing take two slots: a 1/0 flag and the value or
 * DBNull. A few string arguments throw on null instead. The command's connection is opened only if
 * needed and closed afterwards only if it was closed on entry.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;

namespace QUAVOLIX.Datasets.Standard.dstEmployeeTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblEmployeeTableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        /// Returns whatever ExecuteNonQuery reports for the adapter's update command. For an
        /// INSERT, UPDATE or DELETE statement that is the number of rows affected, so 0 means
        /// nothing matched. Arguments are consumed strictly by position, and index N always means
        /// Parameters[N] of that command. Adding, removing or reordering a column therefore means
        /// changing the command's parameter collection and every later index here in step. A
        /// mismatch is not detected here. It either fails when the command runs or silently sends a
        /// value to the wrong column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(
                    int lngFKCompany, 
                    int lngFKBankAccount, 
                    int lngFKDivision, 
                    int lngFKDepartment, 
                    int lngFKLocation, 
                    int lngFKLUTitle, 
                    int lngFKLUNICode, 
                    int lngFKLUPayrollStatus, 
                    int lngFKLUPaymentMethod, 
                    int lngFKLUVPDBName, 
                    bool blnRecLock, 
                    bool blnQPayMode, 
                    string strStaffNo, 
                    string strCostCode, 
                    string strSurname, 
                    string strForenames, 
                    string strSalutation, 
                    global::System.Nullable<int> lngGender, 
                    string strEmailAddress, 
                    string strAddress1, 
                    string strAddress2, 
                    string strAddress3, 
                    string strAddress4, 
                    string strPostcode, 
                    string strPhoneNumber, 
                    global::System.Nullable<int> lngMaritalStatus, 
                    global::System.Nullable<global::System.DateTime> dtmDOB, 
                    global::System.Nullable<global::System.DateTime> dtmJoinDate, 
                    global::System.Nullable<global::System.DateTime> dtmLeaveDate, 
                    bool blnDirector, 
                    global::System.Nullable<global::System.DateTime> dtmDirectorDate, 
                    bool blnApplyDirectorNIRules, 
                    bool blnClearDirectorBFNI, 
                    string strCurTaxCode, 
                    bool blnCumulativeTaxBasis, 
                    global::System.Nullable<int> lngCalculationType, 
                    string strNINumber, 
                    bool blnNIHoliday, 
                    bool blnNICodeChanged, 
                    bool blnProRataFirstPayment, 
                    global::System.Nullable<int> lngProRataCalculationType, 
                    global::System.Nullable<double> dblProRataDaysWorked, 
                    global::System.Nullable<double> dblPayRate, 
                    bool blnSalaried, 
                    global::System.Nullable<global::System.DateTime> dtmPayDate, 
                    global::System.Nullable<double> dblStdHours, 
                    bool blnPayOvertime, 
                    bool blnStudentLoan, 
                    global::System.Nullable<int> lngCurTaxPeriodWM, 
                    global::System.Nullable<int> lngCurTaxAtWM, 
                    global::System.Nullable<int> lngLastPayWM, 
                    global::System.Nullable<int> lngLastTaxWM, 
                    global::System.Nullable<int> lngLastPayStatus, 
                    bool blnSSPAllowed, 
                    global::System.Nullable<global::System.DateTime> dtmSSPStartDate, 
                    global::System.Nullable<int> lngSSPQualifyingDays, 
                    bool blnHolidayHours, 
                    global::System.Nullable<double> dblHolsAllowance, 
                    global::System.Nullable<double> dblHolsTaken, 
                    global::System.Nullable<double> dblHolidayGPPer, 
                    bool blnPensWks, 
                    global::System.Nullable<double> dblP45GP, 
                    global::System.Nullable<double> dblP45Tax, 
                    bool blnPaid, 
                    bool blnIR35, 
                    string strNotes, 
                    bool blnLocked, 
                    global::System.Nullable<global::System.DateTime> dtmLockedDate, 
                    string strLockedBy, 
                    global::System.Nullable<global::System.DateTime> dtmCreationDate, 
                    global::System.Nullable<global::System.DateTime> dtmModificationDate, 
                    global::System.Nullable<int> lngStartPayWM, 
                    global::System.Nullable<double> dblSalary, 
                    string strIRPRNumber, 
                    global::System.Nullable<int> lngNoWeeksSSP, 
                    global::System.Nullable<global::System.DateTime> dtmLastPIWDate, 
                    bool blnHolCreditsChanged, 
                    bool blnHolDaysChanged, 
                    bool blnRecalcHolCredits, 
                    global::System.Nullable<double> dblBFHolidayCreditsAccrued, 
                    global::System.Nullable<double> dblCFHolidayCreditsAccrued, 
                    global::System.Nullable<double> dblBFHolidayCreditsTaken, 
                    global::System.Nullable<double> dblCFHolidayCreditsTaken, 
                    global::System.Nullable<double> dblBFHolidayCreditsAdjustment, 
                    global::System.Nullable<double> dblCFHolidayCreditsAdjustment, 
                    global::System.Nullable<global::System.DateTime> dtmStudentLoanStartDate, 
                    int lngFKLUPayFrequency, 
                    global::System.Nullable<int> lngCityEmployeeCode, 
                    bool blnP14P60Printed, 
                    bool blnIRRemittancePrinted, 
                    bool blnP60Printed, 
                    string strEmailPassword, 
                    global::System.Nullable<int> lngPaymentType, 
                    bool blnFurtherPaymentToBeMade, 
                    bool blnP38Sdeclaration, 
                    global::System.Nullable<global::System.DateTime> dtmP45EnteredDate, 
                    string strP451CorrelationID, 
                    string strP451Status, 
                    bool blnWNUDue, 
                    string strWNUCorrelationID, 
                    string strWNUStatus, 
                    bool blnUserDefinedFlag1, 
                    bool blnUserDefinedFlag2, 
                    bool blnUserDefinedFlag3, 
                    bool blnUserDefinedFlag4, 
                    bool blnUserDefinedFlag5, 
                    string strNewTaxCode, 
                    bool blnNewTaxCodeTaxBasis, 
                    global::System.Nullable<global::System.DateTime> dtmNewTaxCodeEffectiveDate, 
                    global::System.Nullable<global::System.DateTime> dtmSLoanStopDate, 
                    string strP451Error, 
                    string strWNUError, 
                    string strOldStaffNo, 
                    global::System.Nullable<double> dblSubContractorUTR, 
                    string strTradingName, 
                    string strCompanyRegistrationNumber, 
                    string strSubcontractorVerificationNumber, 
                    global::System.Nullable<int> lngTaxTreatment, 
                    string strCISCorrelationID, 
                    string strCISStatus, 
                    string strCISError, 
                    global::System.Nullable<int> lngBusinessType, 
                    global::System.Nullable<double> dblPartnershipUTR, 
                    string strPartnershipName, 
                    bool blnP6Details, 
                    bool blnSubcontractor, 
                    string strHRVerificatioNo, 
                    global::System.Nullable<global::System.DateTime> dtmP453Received, 
                    global::System.Nullable<global::System.DateTime> dtmP46Received, 
                    bool blnSpouseBereaved, 
                    string strP46PenCorrId, 
                    string strP46PenStatus, 
                    string strP46PenError, 
                    bool blnResetHolidayCredits, 
                    global::System.Nullable<global::System.DateTime> dtmTUPE, 
                    string strPhoneNumber2, 
                    bool blnApprentice, 
                    global::System.Nullable<global::System.DateTime> dtmEffectiveDateOfCurrentTaxCode, 
                    global::System.Nullable<bool> blnMigrationDone, 
                    string strOldIRPRNo, 
                    string strPassportNo, 
                    string strForeignCountry, 
                    bool blnIrregularPayment, 
                    string strNormalHoursWorked, 
                    bool blnFPSSubmitted, 
                    global::System.Nullable<global::System.DateTime> dtmLongTermSicknessenddate, 
                    global::System.DateTime dtmWorkerPostponeDate, 
                    global::System.DateTime dtmJobholderOptOut, 
                    global::System.DateTime dtmOptInEnrolment, 
                    string strNVRCorrID, 
                    string strNVRStatus, 
                    bool blnCasualWorker, 
                    int lngAECategory, 
                    int lngFKLUPensionSchemeType, 
                    bool blnExludedFromAE, 
                    bool blnEmpInQualifyingSchemePriorToStaging, 
                    global::System.Nullable<double> dblEYUTaxablePay, 
                    global::System.DateTime dtmAssessAfterOptIn, 
                    bool blnEJTriggeredDuringQualifyingPension, 
                    global::System.DateTime dtmEmpPostponementEndDate, 
                    global::System.DateTime dtmDateEmpLastOptedOut, 
                    global::System.DateTime dtmDateEmpCeasedContribs, 
                    bool blnAlreadyInQualifyingScheme, 
                    bool blnActiveAEPension, 
                    bool blnImpracticalToReportWork, 
                    string strOptoutRef, 
                    bool blnOldPayrollIDUnknown, 
                    global::System.DateTime dtmEJPostponementDate, 
                    bool blnQualTransferToAE, 
                    bool blnPostponementLetterReceived, 
                    bool blnPensionProviderNotifiedLeaver, 
                    global::System.DateTime dtmContractualEnrolment, 
                    int lngNOWPensionRecordType, 
                    int lngRetirementAge, 
                    global::System.DateTime dtmAESchemeJoinDate, 
                    global::System.DateTime dtmAEEmployeeEligibleDate, 
                    double dblQualifyingEarnings, 
                    global::System.DateTime dtmCategorisationDate, 
                    string strVATNumber, 
                    global::System.DateTime dtmDateSetToLeft, 
                    int lngWPKEmployee, 
                    global::System.DateTime dtmBFAlreadyPayingIntoAEScheme, 
                    global::System.DateTime dtmBFAlreadyPayingIntoQualifyingScheme, 
                    double dblAlreadyPaidEEPension, 
                    double dblAlreadyPaidERPension, 
                    double dblAlreadyPaidAVCPension, 
                    int lngenmPortalRowStatus, 
                    global::System.DateTime dtmEnrolWorkersSubmissionSent, 
                    int lngenmStudentLoanPlanType, 
                    global::System.DateTime dtmApprenticeshipEndDate, 
                    string strAutoEnrolmentNotes, 
                    bool blnNoPostponement, 
                    int lngenm3YearReenromentStatus, 
                    int lngWFKCompany, 
                    long lngWFKPortalRegistration, 
                    bool blnLeaverSubmittedToPensionSync, 
                    int lngFKPensionSyncTransactionWhereLeaverSubmitted, 
                    int Original_lngPKEmployee, 
                    int Original_lngFKCompany, 
                    int Original_lngFKBankAccount, 
                    int Original_lngFKDivision, 
                    int Original_lngFKDepartment, 
                    int Original_lngFKLocation, 
                    int Original_lngFKLUTitle, 
                    int Original_lngFKLUNICode, 
                    int Original_lngFKLUPayrollStatus, 
                    int Original_lngFKLUPaymentMethod, 
                    int Original_lngFKLUVPDBName, 
                    bool Original_blnRecLock, 
                    bool Original_blnQPayMode, 
                    string Original_strStaffNo, 
                    string Original_strCostCode, 
                    string Original_strSurname, 
                    string Original_strForenames, 
                    string Original_strSalutation, 
                    global::System.Nullable<int> Original_lngGender, 
                    string Original_strEmailAddress, 
                    string Original_strAddress1, 
                    string Original_strAddress2, 
                    string Original_strAddress3, 
                    string Original_strAddress4, 
                    string Original_strPostcode, 
                    string Original_strPhoneNumber, 
                    global::System.Nullable<int> Original_lngMaritalStatus, 
                    global::System.Nullable<global::System.DateTime> Original_dtmDOB, 
                    global::System.Nullable<global::System.DateTime> Original_dtmJoinDate, 
                    global::System.Nullable<global::System.DateTime> Original_dtmLeaveDate, 
                    bool Original_blnDirector, 
                    global::System.Nullable<global::System.DateTime> Original_dtmDirectorDate, 
                    bool Original_blnApplyDirectorNIRules, 
                    bool Original_blnClearDirectorBFNI, 
                    string Original_strCurTaxCode, 
                    bool Original_blnCumulativeTaxBasis, 
                    global::System.Nullable<int> Original_lngCalculationType, 
                    string Original_strNINumber, 
                    bool Original_blnNIHoliday, 
                    bool Original_blnNICodeChanged, 
                    bool Original_blnProRataFirstPayment, 
                    global::System.Nullable<int> Original_lngProRataCalculationType, 
                    global::System.Nullable<double> Original_dblProRataDaysWorked, 
                    global::System.Nullable<double> Original_dblPayRate, 
                    bool Original_blnSalaried, 
                    global::System.Nullable<global::System.DateTime> Original_dtmPayDate, 
                    global::System.Nullable<double> Original_dblStdHours, 
                    bool Original_blnPayOvertime, 
                    bool Original_blnStudentLoan, 
                    global::System.Nullable<int> Original_lngCurTaxPeriodWM, 
                    global::System.Nullable<int> Original_lngCurTaxAtWM, 
                    global::System.Nullable<int> Original_lngLastPayWM, 
                    global::System.Nullable<int> Original_lngLastTaxWM, 
                    global::System.Nullable<int> Original_lngLastPayStatus, 
                    bool Original_blnSSPAllowed, 
                    global::System.Nullable<global::System.DateTime> Original_dtmSSPStartDate, 
                    global::System.Nullable<int> Original_lngSSPQualifyingDays, 
                    bool Original_blnHolidayHours, 
                    global::System.Nullable<double> Original_dblHolsAllowance, 
                    global::System.Nullable<double> Original_dblHolsTaken, 
                    global::System.Nullable<double> Original_dblHolidayGPPer, 
                    bool Original_blnPensWks, 
                    global::System.Nullable<double> Original_dblP45GP, 
                    global::System.Nullable<double> Original_dblP45Tax, 
                    bool Original_blnPaid, 
                    bool Original_blnIR35, 
                    bool Original_blnLocked, 
                    global::System.Nullable<global::System.DateTime> Original_dtmLockedDate, 
                    string Original_strLockedBy, 
                    global::System.Nullable<global::System.DateTime> Original_dtmCreationDate, 
                    global::System.Nullable<global::System.DateTime> Original_dtmModificationDate, 
                    global::System.Nullable<int> Original_lngStartPayWM, 
                    global::System.Nullable<double> Original_dblSalary, 
                    string Original_strIRPRNumber, 
                    global::System.Nullable<int> Original_lngNoWeeksSSP, 
                    global::System.Nullable<global::System.DateTime> Original_dtmLastPIWDate, 
                    bool Original_blnHolCreditsChanged, 
                    bool Original_blnHolDaysChanged, 
                    bool Original_blnRecalcHolCredits, 
                    global::System.Nullable<double> Original_dblBFHolidayCreditsAccrued, 
                    global::System.Nullable<double> Original_dblCFHolidayCreditsAccrued, 
                    global::System.Nullable<double> Original_dblBFHolidayCreditsTaken, 
                    global::System.Nullable<double> Original_dblCFHolidayCreditsTaken, 
                    global::System.Nullable<double> Original_dblBFHolidayCreditsAdjustment, 
                    global::System.Nullable<double> Original_dblCFHolidayCreditsAdjustment, 
                    global::System.Nullable<global::System.DateTime> Original_dtmStudentLoanStartDate, 
                    int Original_lngFKLUPayFrequency, 
                    global::System.Nullable<int> Original_lngCityEmployeeCode, 
                    bool Original_blnP14P60Printed, 
                    bool Original_blnIRRemittancePrinted, 
                    bool Original_blnP60Printed, 
                    string Original_strEmailPassword, 
                    global::System.Nullable<int> Original_lngPaymentType, 
                    bool Original_blnFurtherPaymentToBeMade, 
                    bool Original_blnP38Sdeclaration, 
                    global::System.Nullable<global::System.DateTime> Original_dtmP45EnteredDate, 
                    string Original_strP451CorrelationID, 
                    string Original_strP451Status, 
                    bool Original_blnWNUDue, 
                    string Original_strWNUCorrelationID, 
                    string Original_strWNUStatus, 
                    bool Original_blnUserDefinedFlag1, 
                    bool Original_blnUserDefinedFlag2, 
                    bool Original_blnUserDefinedFlag3, 
                    bool Original_blnUserDefinedFlag4, 
                    bool Original_blnUserDefinedFlag5, 
                    string Original_strNewTaxCode, 
                    bool Original_blnNewTaxCodeTaxBasis, 
                    global::System.Nullable<global::System.DateTime> Original_dtmNewTaxCodeEffectiveDate, 
                    global::System.Nullable<global::System.DateTime> Original_dtmSLoanStopDate, 
                    string Original_strP451Error, 
                    string Original_strWNUError, 
                    string Original_strOldStaffNo, 
                    global::System.Nullable<double> Original_dblSubContractorUTR, 
                    string Original_strTradingName, 
                    string Original_strCompanyRegistrationNumber, 
                    string Original_strSubcontractorVerificationNumber, 
                    global::System.Nullable<int> Original_lngTaxTreatment, 
                    string Original_strCISCorrelationID, 
                    string Original_strCISStatus, 
                    string Original_strCISError, 
                    global::System.Nullable<int> Original_lngBusinessType, 
                    global::System.Nullable<double> Original_dblPartnershipUTR, 
                    string Original_strPartnershipName, 
                    bool Original_blnP6Details, 
                    bool Original_blnSubcontractor, 
                    string Original_strHRVerificatioNo, 
                    global::System.Nullable<global::System.DateTime> Original_dtmP453Received, 
                    global::System.Nullable<global::System.DateTime> Original_dtmP46Received, 
                    bool Original_blnSpouseBereaved, 
                    string Original_strP46PenCorrId, 
                    string Original_strP46PenStatus, 
                    string Original_strP46PenError, 
                    bool Original_blnResetHolidayCredits, 
                    global::System.Nullable<global::System.DateTime> Original_dtmTUPE, 
                    string Original_strPhoneNumber2, 
                    bool Original_blnApprentice, 
                    global::System.Nullable<global::System.DateTime> Original_dtmEffectiveDateOfCurrentTaxCode, 
                    global::System.Nullable<bool> Original_blnMigrationDone, 
                    string Original_strOldIRPRNo, 
                    string Original_strPassportNo, 
                    string Original_strForeignCountry, 
                    bool Original_blnIrregularPayment, 
                    string Original_strNormalHoursWorked, 
                    bool Original_blnFPSSubmitted, 
                    global::System.Nullable<global::System.DateTime> Original_dtmLongTermSicknessenddate, 
                    global::System.DateTime Original_dtmWorkerPostponeDate, 
                    global::System.DateTime Original_dtmJobholderOptOut, 
                    global::System.DateTime Original_dtmOptInEnrolment, 
                    string Original_strNVRCorrID, 
                    string Original_strNVRStatus, 
                    bool Original_blnCasualWorker, 
                    int Original_lngAECategory, 
                    int Original_lngFKLUPensionSchemeType, 
                    bool Original_blnExludedFromAE, 
                    bool Original_blnEmpInQualifyingSchemePriorToStaging, 
                    global::System.Nullable<double> Original_dblEYUTaxablePay, 
                    global::System.DateTime Original_dtmAssessAfterOptIn, 
                    bool Original_blnEJTriggeredDuringQualifyingPension, 
                    global::System.DateTime Original_dtmEmpPostponementEndDate, 
                    global::System.DateTime Original_dtmDateEmpLastOptedOut, 
                    global::System.DateTime Original_dtmDateEmpCeasedContribs, 
                    bool Original_blnAlreadyInQualifyingScheme, 
                    bool Original_blnActiveAEPension, 
                    bool Original_blnImpracticalToReportWork, 
                    string Original_strOptoutRef, 
                    bool Original_blnOldPayrollIDUnknown, 
                    global::System.DateTime Original_dtmEJPostponementDate, 
                    bool Original_blnQualTransferToAE, 
                    bool Original_blnPostponementLetterReceived, 
                    bool Original_blnPensionProviderNotifiedLeaver, 
                    global::System.DateTime Original_dtmContractualEnrolment, 
                    int Original_lngNOWPensionRecordType, 
                    int Original_lngRetirementAge, 
                    global::System.DateTime Original_dtmAESchemeJoinDate, 
                    global::System.DateTime Original_dtmAEEmployeeEligibleDate, 
                    double Original_dblQualifyingEarnings, 
                    global::System.DateTime Original_dtmCategorisationDate, 
                    string Original_strVATNumber, 
                    global::System.DateTime Original_dtmDateSetToLeft, 
                    int Original_lngWPKEmployee, 
                    global::System.DateTime Original_dtmBFAlreadyPayingIntoAEScheme, 
                    global::System.DateTime Original_dtmBFAlreadyPayingIntoQualifyingScheme, 
                    double Original_dblAlreadyPaidEEPension, 
                    double Original_dblAlreadyPaidERPension, 
                    double Original_dblAlreadyPaidAVCPension, 
                    int Original_lngenmPortalRowStatus, 
                    global::System.DateTime Original_dtmEnrolWorkersSubmissionSent, 
                    int Original_lngenmStudentLoanPlanType, 
                    global::System.DateTime Original_dtmApprenticeshipEndDate, 
                    bool Original_blnNoPostponement, 
                    int Original_lngenm3YearReenromentStatus, 
                    int Original_lngWFKCompany, 
                    long Original_lngWFKPortalRegistration, 
                    bool Original_blnLeaverSubmittedToPensionSync, 
                    int Original_lngFKPensionSyncTransactionWhereLeaverSubmitted, 
                    int lngPKEmployee) {
            // The new-value block starts here, following the argument order. These ten int
            // arguments cannot be null in C#, so they have no DBNull branch, and whatever int the
            // caller passes is written. Example: lngFKCompany = 12 puts a boxed 12 into
            // Parameters[0], and lngFKLUVPDBName lands at index 9. A caller cannot clear any of
            // these ten columns to null through this method.
            this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKCompany));
            this.Adapter.UpdateCommand.Parameters[1].Value = ((int)(lngFKBankAccount));
            this.Adapter.UpdateCommand.Parameters[2].Value = ((int)(lngFKDivision));
            this.Adapter.UpdateCommand.Parameters[3].Value = ((int)(lngFKDepartment));
            this.Adapter.UpdateCommand.Parameters[4].Value = ((int)(lngFKLocation));
            this.Adapter.UpdateCommand.Parameters[5].Value = ((int)(lngFKLUTitle));
            this.Adapter.UpdateCommand.Parameters[6].Value = ((int)(lngFKLUNICode));
            this.Adapter.UpdateCommand.Parameters[7].Value = ((int)(lngFKLUPayrollStatus));
            this.Adapter.UpdateCommand.Parameters[8].Value = ((int)(lngFKLUPaymentMethod));
            this.Adapter.UpdateCommand.Parameters[9].Value = ((int)(lngFKLUVPDBName));
            // blnRecLock and blnQPayMode are plain bool, at indexes 10 and 11. False is sent as
            // false and never as DBNull, so these columns cannot be set to null through this
            // method. The explicit (bool) cast does not change the value. It only boxes it as a
            // Boolean in the parameter's Value.
            this.Adapter.UpdateCommand.Parameters[10].Value = ((bool)(blnRecLock));
            this.Adapter.UpdateCommand.Parameters[11].Value = ((bool)(blnQPayMode));
            // String arguments are tested with == null. A null string is replaced by DBNull.Value,
            // because ADO.NET parameters use DBNull.Value, not a C# null, to send a database NULL.
            // A non-null strStaffNo goes to Parameters[12] unchanged. This method does no
            // trimming, no length check and no format check.
            if ((strStaffNo == null)) {
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[12].Value = ((string)(strStaffNo));
            }
            // strCostCode follows the same rule at index 13. It is checked independently of
            // strStaffNo, so one can be cleared to DBNull while the other keeps a value.
            if ((strCostCode == null)) {
                this.Adapter.UpdateCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[13].Value = ((string)(strCostCode));
            }
            // strSurname at 14 and strForenames at 15 are mapped one by one, null to DBNull. The
            // method does not require either name to be present, so an employee row can be written
            // with both names empty as far as this code is concerned.
            if ((strSurname == null)) {
                this.Adapter.UpdateCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[14].Value = ((string)(strSurname));
            }
            if ((strForenames == null)) {
                this.Adapter.UpdateCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[15].Value = ((string)(strForenames));
            }
            // strSalutation at 16 is the last of the name strings. The next argument is the first
            // Nullable<int> in the list.
            if ((strSalutation == null)) {
                this.Adapter.UpdateCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[16].Value = ((string)(strSalutation));
            }
            // Nullable<int> arguments are tested with HasValue rather than == null. The branch
            // order is the reverse of the string checks: value first, DBNull second. Traced:
            // lngGender = 2 writes a boxed int 2 to Parameters[17]; lngGender = null writes
            // DBNull. The number is sent as given. Nothing here checks that it is one of a known
            // set of codes.
            if ((lngGender.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[17].Value = ((int)(lngGender.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            // strEmailAddress at 18 is written as the raw string or DBNull. This method does not
            // check its format.
            if ((strEmailAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[18].Value = ((string)(strEmailAddress));
            }
            // The four address lines occupy 19 to 22, then the postcode 23 and the phone number
            // 24. Each is tested on its own, so a caller can clear strAddress3 to DBNull while
            // strAddress4 still carries text. No line is shifted up to fill a gap.
            if ((strAddress1 == null)) {
                this.Adapter.UpdateCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[19].Value = ((string)(strAddress1));
            }
            if ((strAddress2 == null)) {
                this.Adapter.UpdateCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[20].Value = ((string)(strAddress2));
            }
            if ((strAddress3 == null)) {
                this.Adapter.UpdateCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[21].Value = ((string)(strAddress3));
            }
            if ((strAddress4 == null)) {
                this.Adapter.UpdateCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[22].Value = ((string)(strAddress4));
            }
            if ((strPostcode == null)) {
                this.Adapter.UpdateCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[23].Value = ((string)(strPostcode));
            }
            if ((strPhoneNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((string)(strPhoneNumber));
            }
            // lngMaritalStatus at 25 uses the HasValue form. A value of 0 counts as present and is
            // sent as 0, not as DBNull, because only HasValue decides the branch.
            if ((lngMaritalStatus.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[25].Value = ((int)(lngMaritalStatus.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            // dtmDOB, dtmJoinDate and dtmLeaveDate, at 26 to 28, send the unwrapped DateTime or
            // DBNull. The whole DateTime, including any time of day, is passed on. No range check
            // is made here. The method also does not check how the three dates relate, such as a
            // leave date before the join date.
            if ((dtmDOB.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[26].Value = ((System.DateTime)(dtmDOB.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dtmJoinDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[27].Value = ((System.DateTime)(dtmJoinDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dtmLeaveDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[28].Value = ((System.DateTime)(dtmLeaveDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            // blnDirector is a plain bool at 29, while dtmDirectorDate at 30 is nullable. The
            // method keeps no rule linking them, so a false flag can be written together with a
            // date, or a true flag with DBNull.
            this.Adapter.UpdateCommand.Parameters[29].Value = ((bool)(blnDirector));
            if ((dtmDirectorDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[30].Value = ((System.DateTime)(dtmDirectorDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            // blnApplyDirectorNIRules and blnClearDirectorBFNI, at 31 and 32, are plain bools
            // written as given. Like the other non-nullable bools, they have no null path.
            this.Adapter.UpdateCommand.Parameters[31].Value = ((bool)(blnApplyDirectorNIRules));
            this.Adapter.UpdateCommand.Parameters[32].Value = ((bool)(blnClearDirectorBFNI));
            // strCurTaxCode at 33 is passed through as text or DBNull. This method does not parse
            // or validate it.
            if ((strCurTaxCode == null)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((string)(strCurTaxCode));
            }
            // blnCumulativeTaxBasis at 34 is a plain bool. It sits between two nullable values,
            // and each index is still fixed by position alone.
            this.Adapter.UpdateCommand.Parameters[34].Value = ((bool)(blnCumulativeTaxBasis));
            // lngCalculationType at 35 uses the HasValue pattern. Example: lngCalculationType = 1
            // writes 1; null writes DBNull.
            if ((lngCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((int)(lngCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            // strNINumber at 36 is the raw string or DBNull. No format check is made here.
            if ((strNINumber == null)) {
                this.Adapter.UpdateCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[36].Value = ((string)(strNINumber));
            }
            // blnNIHoliday, blnNICodeChanged and blnProRataFirstPayment take 37, 38 and 39. They
            // are three independent plain bools, and none of them changes how any other argument
            // is written.
            this.Adapter.UpdateCommand.Parameters[37].Value = ((bool)(blnNIHoliday));
            this.Adapter.UpdateCommand.Parameters[38].Value = ((bool)(blnNICodeChanged));
            this.Adapter.UpdateCommand.Parameters[39].Value = ((bool)(blnProRataFirstPayment));
            // lngProRataCalculationType at 40 is a nullable int. The method does not require it to
            // have a value when blnProRataFirstPayment is true. Each argument is mapped on its
            // own.
            if ((lngProRataCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[40].Value = ((int)(lngProRataCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            // Nullable<double> arguments send the unwrapped double or DBNull. Only HasValue is
            // tested, so the number itself is passed as it is. Traced: dblProRataDaysWorked = 2.5
            // puts 2.5 into Parameters[41]; null puts DBNull there.
            if ((dblProRataDaysWorked.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[41].Value = ((double)(dblProRataDaysWorked.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            // dblPayRate at 42 follows the nullable double rule. Any rounding to the column's
            // precision happens outside this method, not here.
            if ((dblPayRate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((double)(dblPayRate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            // blnSalaried at 43 is a plain bool and dtmPayDate at 44 is a nullable DateTime. The
            // two are written independently of dblPayRate and dblSalary.
            this.Adapter.UpdateCommand.Parameters[43].Value = ((bool)(blnSalaried));
            if ((dtmPayDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[44].Value = ((System.DateTime)(dtmPayDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            // dblStdHours at 45 is a nullable double. A value of 0 is sent as 0.0, not as DBNull.
            if ((dblStdHours.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((double)(dblStdHours.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            // blnPayOvertime at 46 and blnStudentLoan at 47 are plain bools. blnStudentLoan is not
            // tied here to dtmStudentLoanStartDate or to the loan plan type later in the list.
            this.Adapter.UpdateCommand.Parameters[46].Value = ((bool)(blnPayOvertime));
            this.Adapter.UpdateCommand.Parameters[47].Value = ((bool)(blnStudentLoan));
            // Five nullable ints follow in a row, at 48 to 52, and each is tested on its own.
            // Traced: lngCurTaxPeriodWM = 5 with lngLastPayWM = null writes 5 to index 48 and
            // DBNull to index 50. The remaining three are decided by their own HasValue.
            if ((lngCurTaxPeriodWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[48].Value = ((int)(lngCurTaxPeriodWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((lngCurTaxAtWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((int)(lngCurTaxAtWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((lngLastPayWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[50].Value = ((int)(lngLastPayWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((lngLastTaxWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[51].Value = ((int)(lngLastTaxWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((lngLastPayStatus.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((int)(lngLastPayStatus.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            // blnSSPAllowed at 53 is a plain bool. It is followed by a nullable DateTime at 54 and
            // a nullable int at 55, each mapped independently of the flag.
            this.Adapter.UpdateCommand.Parameters[53].Value = ((bool)(blnSSPAllowed));
            if ((dtmSSPStartDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((System.DateTime)(dtmSSPStartDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((lngSSPQualifyingDays.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[55].Value = ((int)(lngSSPQualifyingDays.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            // blnHolidayHours at 56 is a plain bool. The three nullable doubles after it,
            // dblHolsAllowance, dblHolsTaken and dblHolidayGPPer, take 57 to 59. No relation
            // between allowance and taken is enforced here.
            this.Adapter.UpdateCommand.Parameters[56].Value = ((bool)(blnHolidayHours));
            if ((dblHolsAllowance.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[57].Value = ((double)(dblHolsAllowance.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            if ((dblHolsTaken.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[58].Value = ((double)(dblHolsTaken.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((dblHolidayGPPer.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[59].Value = ((double)(dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            // blnPensWks takes 60. dblP45GP and dblP45Tax take 61 and 62 as nullable doubles, so
            // either can be cleared to DBNull without affecting the other.
            this.Adapter.UpdateCommand.Parameters[60].Value = ((bool)(blnPensWks));
            if ((dblP45GP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[61].Value = ((double)(dblP45GP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dblP45Tax.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[62].Value = ((double)(dblP45Tax.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            // blnPaid at 63 and blnIR35 at 64 are plain bools. They are the last new values before
            // strNotes, and strNotes has no Original_ counterpart further down.
            this.Adapter.UpdateCommand.Parameters[63].Value = ((bool)(blnPaid));
            this.Adapter.UpdateCommand.Parameters[64].Value = ((bool)(blnIR35));
            // strNotes at 65 is written like the other optional strings, with null becoming
            // DBNull. It has no Original_ argument, so the Original_ block skips it.
            // Original_blnIR35 sits at 300 and Original_blnLocked at 301, although their new
            // values are two apart, at 64 and 66.
            if ((strNotes == null)) {
                this.Adapter.UpdateCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((string)(strNotes));
            }
            // blnLocked at 66 is a plain bool. dtmLockedDate at 67 and strLockedBy at 68 are
            // optional and mapped on their own, so a lock flag can be written with or without a
            // date and name.
            this.Adapter.UpdateCommand.Parameters[66].Value = ((bool)(blnLocked));
            if ((dtmLockedDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[67].Value = ((System.DateTime)(dtmLockedDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((strLockedBy == null)) {
                this.Adapter.UpdateCommand.Parameters[68].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[68].Value = ((string)(strLockedBy));
            }
            // dtmCreationDate at 69 and dtmModificationDate at 70 are written exactly as the
            // caller gives them. This method does not stamp the current time into either one. A
            // caller that wants the modification time current must set it before calling.
            if ((dtmCreationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((dtmModificationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[70].Value = ((System.DateTime)(dtmModificationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            // lngStartPayWM at 71 is a nullable int and dblSalary at 72 is a nullable double. Both
            // follow the HasValue rule.
            if ((lngStartPayWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[71].Value = ((int)(lngStartPayWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[71].Value = global::System.DBNull.Value;
            }
            if ((dblSalary.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[72].Value = ((double)(dblSalary.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            // strIRPRNumber at 73 is an optional string. lngNoWeeksSSP at 74 and dtmLastPIWDate at
            // 75 are nullable, so each of the three can be sent as DBNull on its own.
            if ((strIRPRNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((string)(strIRPRNumber));
            }
            if ((lngNoWeeksSSP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[74].Value = ((int)(lngNoWeeksSSP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((dtmLastPIWDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((System.DateTime)(dtmLastPIWDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            // blnHolCreditsChanged, blnHolDaysChanged and blnRecalcHolCredits take 76, 77 and 78
            // as plain bools. The method only stores them and does no recalculation itself.
            this.Adapter.UpdateCommand.Parameters[76].Value = ((bool)(blnHolCreditsChanged));
            this.Adapter.UpdateCommand.Parameters[77].Value = ((bool)(blnHolDaysChanged));
            this.Adapter.UpdateCommand.Parameters[78].Value = ((bool)(blnRecalcHolCredits));
            // Six nullable doubles, at 79 to 84, alternate BF and CF names for the accrued, taken
            // and adjustment holiday credits. Each is mapped on its own, so none is derived from
            // another here. Example: dblBFHolidayCreditsAccrued = 3 and dblCFHolidayCreditsAccrued
            // = null send 3 and DBNull.
            if ((dblBFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[79].Value = ((double)(dblBFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[79].Value = global::System.DBNull.Value;
            }
            if ((dblCFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[80].Value = ((double)(dblCFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            if ((dblBFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((double)(dblBFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[81].Value = global::System.DBNull.Value;
            }
            if ((dblCFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[82].Value = ((double)(dblCFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((dblBFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((double)(dblBFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            if ((dblCFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[84].Value = ((double)(dblCFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            // dtmStudentLoanStartDate at 85 is a nullable DateTime, sent as DBNull when it has no
            // value.
            if ((dtmStudentLoanStartDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((System.DateTime)(dtmStudentLoanStartDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            // lngFKLUPayFrequency at 86 is a plain int, unlike the nullable values around it. It
            // must always carry some value, and it cannot be cleared to null through this method.
            this.Adapter.UpdateCommand.Parameters[86].Value = ((int)(lngFKLUPayFrequency));
            // lngCityEmployeeCode at 87 is a nullable int, with DBNull when absent.
            if ((lngCityEmployeeCode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((int)(lngCityEmployeeCode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[87].Value = global::System.DBNull.Value;
            }
            // blnP14P60Printed, blnIRRemittancePrinted and blnP60Printed take 88, 89 and 90 as
            // plain bools.
            this.Adapter.UpdateCommand.Parameters[88].Value = ((bool)(blnP14P60Printed));
            this.Adapter.UpdateCommand.Parameters[89].Value = ((bool)(blnIRRemittancePrinted));
            this.Adapter.UpdateCommand.Parameters[90].Value = ((bool)(blnP60Printed));
            // strEmailPassword at 91 is passed on as exactly the string received, with no
            // transformation in this method. Null becomes DBNull.
            if ((strEmailPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[91].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((string)(strEmailPassword));
            }
            // lngPaymentType at 92 is a nullable int. It is separate from lngFKLUPaymentMethod at
            // index 8, and the two are not checked against each other.
            if ((lngPaymentType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[92].Value = ((int)(lngPaymentType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            // blnFurtherPaymentToBeMade at 93 and blnP38Sdeclaration at 94 are plain bools.
            this.Adapter.UpdateCommand.Parameters[93].Value = ((bool)(blnFurtherPaymentToBeMade));
            this.Adapter.UpdateCommand.Parameters[94].Value = ((bool)(blnP38Sdeclaration));
            // dtmP45EnteredDate at 95 is a nullable DateTime. It is not linked here to dblP45GP or
            // dblP45Tax.
            if ((dtmP45EnteredDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((System.DateTime)(dtmP45EnteredDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[95].Value = global::System.DBNull.Value;
            }
            // strP451CorrelationID at 96 and strP451Status at 97 are optional strings. They are
            // followed by blnWNUDue at 98 and the WNU correlation ID and status at 99 and 100, all
            // mapped one by one.
            if ((strP451CorrelationID == null)) {
                this.Adapter.UpdateCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[96].Value = ((string)(strP451CorrelationID));
            }
            if ((strP451Status == null)) {
                this.Adapter.UpdateCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((string)(strP451Status));
            }
            this.Adapter.UpdateCommand.Parameters[98].Value = ((bool)(blnWNUDue));
            if ((strWNUCorrelationID == null)) {
                this.Adapter.UpdateCommand.Parameters[99].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((string)(strWNUCorrelationID));
            }
            if ((strWNUStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[100].Value = ((string)(strWNUStatus));
            }
            // The five user-defined flags take 101 to 105 in numeric order. All five are plain
            // bools, so none of them can be stored as null.
            this.Adapter.UpdateCommand.Parameters[101].Value = ((bool)(blnUserDefinedFlag1));
            this.Adapter.UpdateCommand.Parameters[102].Value = ((bool)(blnUserDefinedFlag2));
            this.Adapter.UpdateCommand.Parameters[103].Value = ((bool)(blnUserDefinedFlag3));
            this.Adapter.UpdateCommand.Parameters[104].Value = ((bool)(blnUserDefinedFlag4));
            this.Adapter.UpdateCommand.Parameters[105].Value = ((bool)(blnUserDefinedFlag5));
            // strNewTaxCode at 106 is optional. blnNewTaxCodeTaxBasis at 107 is a plain bool, and
            // dtmNewTaxCodeEffectiveDate at 108 is nullable. The method does not require a date
            // when a new code is given.
            if ((strNewTaxCode == null)) {
                this.Adapter.UpdateCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[106].Value = ((string)(strNewTaxCode));
            }
            this.Adapter.UpdateCommand.Parameters[107].Value = ((bool)(blnNewTaxCodeTaxBasis));
            if ((dtmNewTaxCodeEffectiveDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[108].Value = ((System.DateTime)(dtmNewTaxCodeEffectiveDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            // dtmSLoanStopDate at 109 is a nullable DateTime. It is independent of
            // dtmStudentLoanStartDate at 85, so no ordering between the two dates is checked.
            if ((dtmSLoanStopDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[109].Value = ((System.DateTime)(dtmSLoanStopDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            // strP451Error at 110, strWNUError at 111 and strOldStaffNo at 112 are optional
            // strings, each null becoming DBNull.
            if ((strP451Error == null)) {
                this.Adapter.UpdateCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[110].Value = ((string)(strP451Error));
            }
            if ((strWNUError == null)) {
                this.Adapter.UpdateCommand.Parameters[111].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[111].Value = ((string)(strWNUError));
            }
            if ((strOldStaffNo == null)) {
                this.Adapter.UpdateCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((string)(strOldStaffNo));
            }
            // dblSubContractorUTR at 113 is a nullable double, not a string. The number is sent as
            // a double as it stands, and no formatting or leading zeros are added here.
            if ((dblSubContractorUTR.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[113].Value = ((double)(dblSubContractorUTR.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            // strTradingName, strCompanyRegistrationNumber and strSubcontractorVerificationNumber
            // take 114 to 116 as optional strings.
            if ((strTradingName == null)) {
                this.Adapter.UpdateCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((string)(strTradingName));
            }
            if ((strCompanyRegistrationNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[115].Value = ((string)(strCompanyRegistrationNumber));
            }
            if ((strSubcontractorVerificationNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((string)(strSubcontractorVerificationNumber));
            }
            // lngTaxTreatment at 117 is a nullable int, with DBNull when absent.
            if ((lngTaxTreatment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((int)(lngTaxTreatment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            // The three CIS strings, correlation ID, status and error, take 118 to 120. Each is
            // optional on its own.
            if ((strCISCorrelationID == null)) {
                this.Adapter.UpdateCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[118].Value = ((string)(strCISCorrelationID));
            }
            if ((strCISStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[119].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((string)(strCISStatus));
            }
            if ((strCISError == null)) {
                this.Adapter.UpdateCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[120].Value = ((string)(strCISError));
            }
            // lngBusinessType at 121 is a nullable int, dblPartnershipUTR at 122 a nullable double
            // and strPartnershipName at 123 an optional string. No rule ties them together here.
            if ((lngBusinessType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((int)(lngBusinessType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[121].Value = global::System.DBNull.Value;
            }
            if ((dblPartnershipUTR.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[122].Value = ((double)(dblPartnershipUTR.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            if ((strPartnershipName == null)) {
                this.Adapter.UpdateCommand.Parameters[123].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((string)(strPartnershipName));
            }
            // blnP6Details at 124 and blnSubcontractor at 125 are plain bools. blnSubcontractor
            // does not make any of the subcontractor strings required in this method.
            this.Adapter.UpdateCommand.Parameters[124].Value = ((bool)(blnP6Details));
            this.Adapter.UpdateCommand.Parameters[125].Value = ((bool)(blnSubcontractor));
            // strHRVerificatioNo at 126 is an optional string. The argument name is used exactly
            // as it is spelled.
            if ((strHRVerificatioNo == null)) {
                this.Adapter.UpdateCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((string)(strHRVerificatioNo));
            }
            // dtmP453Received at 127 and dtmP46Received at 128 are nullable DateTimes, each sent
            // as DBNull when absent.
            if ((dtmP453Received.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((System.DateTime)(dtmP453Received.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            if ((dtmP46Received.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[128].Value = ((System.DateTime)(dtmP46Received.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            // blnSpouseBereaved at 129 is a plain bool. The three P46Pen strings after it take 130
            // to 132, each optional.
            this.Adapter.UpdateCommand.Parameters[129].Value = ((bool)(blnSpouseBereaved));
            if ((strP46PenCorrId == null)) {
                this.Adapter.UpdateCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[130].Value = ((string)(strP46PenCorrId));
            }
            if ((strP46PenStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[131].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((string)(strP46PenStatus));
            }
            if ((strP46PenError == null)) {
                this.Adapter.UpdateCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[132].Value = ((string)(strP46PenError));
            }
            // blnResetHolidayCredits at 133 is a plain bool. dtmTUPE at 134 is a nullable
            // DateTime.
            this.Adapter.UpdateCommand.Parameters[133].Value = ((bool)(blnResetHolidayCredits));
            if ((dtmTUPE.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[134].Value = ((System.DateTime)(dtmTUPE.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            // strPhoneNumber2 at 135 is optional and independent of strPhoneNumber at 24.
            if ((strPhoneNumber2 == null)) {
                this.Adapter.UpdateCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[135].Value = ((string)(strPhoneNumber2));
            }
            // blnApprentice at 136 is a plain bool. dtmApprenticeshipEndDate near the end of the
            // list is a non-nullable DateTime, so it is written whatever this flag says.
            this.Adapter.UpdateCommand.Parameters[136].Value = ((bool)(blnApprentice));
            // dtmEffectiveDateOfCurrentTaxCode at 137 is a nullable DateTime, with DBNull when
            // absent.
            if ((dtmEffectiveDateOfCurrentTaxCode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[137].Value = ((System.DateTime)(dtmEffectiveDateOfCurrentTaxCode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            // blnMigrationDone is the only Nullable<bool> among the new values, so Parameters[138]
            // has three outcomes: true, false or DBNull. Passing false is not the same as passing
            // null here.
            if ((blnMigrationDone.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[138].Value = ((bool)(blnMigrationDone.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            // From here some strings reject null instead of mapping it to DBNull. strOldIRPRNo and
            // eight later new-value strings throw ArgumentNullException. The throw comes after
            // Parameters[0] to [138] already hold this call's values but before the connection is
            // touched, so nothing is sent to the database. A caller must pass a non-null string
            // for each of these.
            if ((strOldIRPRNo == null)) {
                throw new global::System.ArgumentNullException("strOldIRPRNo");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[139].Value = ((string)(strOldIRPRNo));
            }
            // strPassportNo at 140 and strForeignCountry at 141 also throw ArgumentNullException
            // on null. Their position matters: a null strPassportNo stops the method after index
            // 139 has been set.
            if ((strPassportNo == null)) {
                throw new global::System.ArgumentNullException("strPassportNo");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[140].Value = ((string)(strPassportNo));
            }
            if ((strForeignCountry == null)) {
                throw new global::System.ArgumentNullException("strForeignCountry");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((string)(strForeignCountry));
            }
            // blnIrregularPayment at 142 is a plain bool. strNormalHoursWorked at 143 is a string,
            // not a number, and it throws on null like the strings just above.
            this.Adapter.UpdateCommand.Parameters[142].Value = ((bool)(blnIrregularPayment));
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[143].Value = ((string)(strNormalHoursWorked));
            }
            // blnFPSSubmitted at 144 is a plain bool. dtmLongTermSicknessenddate at 145 is still a
            // nullable DateTime with a DBNull path. The dates that follow it have none.
            this.Adapter.UpdateCommand.Parameters[144].Value = ((bool)(blnFPSSubmitted));
            if ((dtmLongTermSicknessenddate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((System.DateTime)(dtmLongTermSicknessenddate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[145].Value = global::System.DBNull.Value;
            }
            // Non-nullable DateTime arguments start here, at 146 to 148. They have no null path,
            // so a caller without a real date must still supply some DateTime. Whatever it
            // supplies, including default(DateTime), is written as a date and never as DBNull.
            this.Adapter.UpdateCommand.Parameters[146].Value = ((System.DateTime)(dtmWorkerPostponeDate));
            this.Adapter.UpdateCommand.Parameters[147].Value = ((System.DateTime)(dtmJobholderOptOut));
            this.Adapter.UpdateCommand.Parameters[148].Value = ((System.DateTime)(dtmOptInEnrolment));
            // strNVRCorrID at 149 and strNVRStatus at 150 throw ArgumentNullException on null. By
            // that point the earlier indexes already hold this call's values, but no command has
            // run.
            if ((strNVRCorrID == null)) {
                throw new global::System.ArgumentNullException("strNVRCorrID");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[149].Value = ((string)(strNVRCorrID));
            }
            if ((strNVRStatus == null)) {
                throw new global::System.ArgumentNullException("strNVRStatus");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[150].Value = ((string)(strNVRStatus));
            }
            // blnCasualWorker at 151, then two plain ints, lngAECategory at 152 and
            // lngFKLUPensionSchemeType at 153, then two plain bools at 154 and 155. None of these
            // five can be sent as null.
            this.Adapter.UpdateCommand.Parameters[151].Value = ((bool)(blnCasualWorker));
            this.Adapter.UpdateCommand.Parameters[152].Value = ((int)(lngAECategory));
            this.Adapter.UpdateCommand.Parameters[153].Value = ((int)(lngFKLUPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[154].Value = ((bool)(blnExludedFromAE));
            this.Adapter.UpdateCommand.Parameters[155].Value = ((bool)(blnEmpInQualifyingSchemePriorToStaging));
            // dblEYUTaxablePay at 156 is a nullable double, one of the few nullable values in this
            // later part of the list.
            if ((dblEYUTaxablePay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((double)(dblEYUTaxablePay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            // Indexes 157 to 164 mix plain DateTimes and bools. Each date is written as given,
            // with no null path and no check against the bools beside it.
            this.Adapter.UpdateCommand.Parameters[157].Value = ((System.DateTime)(dtmAssessAfterOptIn));
            this.Adapter.UpdateCommand.Parameters[158].Value = ((bool)(blnEJTriggeredDuringQualifyingPension));
            this.Adapter.UpdateCommand.Parameters[159].Value = ((System.DateTime)(dtmEmpPostponementEndDate));
            this.Adapter.UpdateCommand.Parameters[160].Value = ((System.DateTime)(dtmDateEmpLastOptedOut));
            this.Adapter.UpdateCommand.Parameters[161].Value = ((System.DateTime)(dtmDateEmpCeasedContribs));
            this.Adapter.UpdateCommand.Parameters[162].Value = ((bool)(blnAlreadyInQualifyingScheme));
            this.Adapter.UpdateCommand.Parameters[163].Value = ((bool)(blnActiveAEPension));
            this.Adapter.UpdateCommand.Parameters[164].Value = ((bool)(blnImpracticalToReportWork));
            // strOptoutRef at 165 throws ArgumentNullException on null, after indexes 0 to 164
            // have been filled.
            if ((strOptoutRef == null)) {
                throw new global::System.ArgumentNullException("strOptoutRef");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[165].Value = ((string)(strOptoutRef));
            }
            // Indexes 166 to 177 are plain values: bools, DateTimes, two ints and
            // dblQualifyingEarnings as a plain double. All are written directly. For example,
            // lngRetirementAge = 0 is sent as 0 and not treated as missing.
            this.Adapter.UpdateCommand.Parameters[166].Value = ((bool)(blnOldPayrollIDUnknown));
            this.Adapter.UpdateCommand.Parameters[167].Value = ((System.DateTime)(dtmEJPostponementDate));
            this.Adapter.UpdateCommand.Parameters[168].Value = ((bool)(blnQualTransferToAE));
            this.Adapter.UpdateCommand.Parameters[169].Value = ((bool)(blnPostponementLetterReceived));
            this.Adapter.UpdateCommand.Parameters[170].Value = ((bool)(blnPensionProviderNotifiedLeaver));
            this.Adapter.UpdateCommand.Parameters[171].Value = ((System.DateTime)(dtmContractualEnrolment));
            this.Adapter.UpdateCommand.Parameters[172].Value = ((int)(lngNOWPensionRecordType));
            this.Adapter.UpdateCommand.Parameters[173].Value = ((int)(lngRetirementAge));
            this.Adapter.UpdateCommand.Parameters[174].Value = ((System.DateTime)(dtmAESchemeJoinDate));
            this.Adapter.UpdateCommand.Parameters[175].Value = ((System.DateTime)(dtmAEEmployeeEligibleDate));
            this.Adapter.UpdateCommand.Parameters[176].Value = ((double)(dblQualifyingEarnings));
            this.Adapter.UpdateCommand.Parameters[177].Value = ((System.DateTime)(dtmCategorisationDate));
            // strVATNumber at 178 throws ArgumentNullException on null.
            if ((strVATNumber == null)) {
                throw new global::System.ArgumentNullException("strVATNumber");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[178].Value = ((string)(strVATNumber));
            }
            // Indexes 179 to 189 are all plain values. dtmDateSetToLeft and lngWPKEmployee are
            // followed by two DateTimes, three pension doubles, two enum-style ints and two more
            // DateTimes, with no DBNull branch among them.
            this.Adapter.UpdateCommand.Parameters[179].Value = ((System.DateTime)(dtmDateSetToLeft));
            this.Adapter.UpdateCommand.Parameters[180].Value = ((int)(lngWPKEmployee));
            this.Adapter.UpdateCommand.Parameters[181].Value = ((System.DateTime)(dtmBFAlreadyPayingIntoAEScheme));
            this.Adapter.UpdateCommand.Parameters[182].Value = ((System.DateTime)(dtmBFAlreadyPayingIntoQualifyingScheme));
            this.Adapter.UpdateCommand.Parameters[183].Value = ((double)(dblAlreadyPaidEEPension));
            this.Adapter.UpdateCommand.Parameters[184].Value = ((double)(dblAlreadyPaidERPension));
            this.Adapter.UpdateCommand.Parameters[185].Value = ((double)(dblAlreadyPaidAVCPension));
            this.Adapter.UpdateCommand.Parameters[186].Value = ((int)(lngenmPortalRowStatus));
            this.Adapter.UpdateCommand.Parameters[187].Value = ((System.DateTime)(dtmEnrolWorkersSubmissionSent));
            this.Adapter.UpdateCommand.Parameters[188].Value = ((int)(lngenmStudentLoanPlanType));
            this.Adapter.UpdateCommand.Parameters[189].Value = ((System.DateTime)(dtmApprenticeshipEndDate));
            // strAutoEnrolmentNotes at 190 is the last new value that throws on null. It has no
            // Original_ argument, so the Original_ block ends without a matching slot for it.
            if ((strAutoEnrolmentNotes == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentNotes");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[190].Value = ((string)(strAutoEnrolmentNotes));
            }
            // blnNoPostponement at 191, lngenm3YearReenromentStatus at 192 and lngWFKCompany at
            // 193 are plain values written as given.
            this.Adapter.UpdateCommand.Parameters[191].Value = ((bool)(blnNoPostponement));
            this.Adapter.UpdateCommand.Parameters[192].Value = ((int)(lngenm3YearReenromentStatus));
            this.Adapter.UpdateCommand.Parameters[193].Value = ((int)(lngWFKCompany));
            // lngWFKPortalRegistration is the only long argument and is boxed as Int64. A value
            // above int.MaxValue, such as 3000000000, is kept intact rather than cut to 32 bits.
            this.Adapter.UpdateCommand.Parameters[194].Value = ((long)(lngWFKPortalRegistration));
            // blnLeaverSubmittedToPensionSync at 195 and
            // lngFKPensionSyncTransactionWhereLeaverSubmitted at 196 close the new-value block.
            // Index 196 is the last new value, and the Original_ values start at 197.
            this.Adapter.UpdateCommand.Parameters[195].Value = ((bool)(blnLeaverSubmittedToPensionSync));
            this.Adapter.UpdateCommand.Parameters[196].Value = ((int)(lngFKPensionSyncTransactionWhereLeaverSubmitted));
            // The Original_ block starts at 197 with Original_lngPKEmployee, which has no slot
            // among the new values. Up to Original_blnQPayMode, each Original_ value sits at its
            // new-value index plus 198. Example: Original_lngFKCompany is at 0 + 198 = 198, and
            // Original_lngFKLUVPDBName is at 9 + 198 = 207.
            this.Adapter.UpdateCommand.Parameters[197].Value = ((int)(Original_lngPKEmployee));
            this.Adapter.UpdateCommand.Parameters[198].Value = ((int)(Original_lngFKCompany));
            this.Adapter.UpdateCommand.Parameters[199].Value = ((int)(Original_lngFKBankAccount));
            this.Adapter.UpdateCommand.Parameters[200].Value = ((int)(Original_lngFKDivision));
            this.Adapter.UpdateCommand.Parameters[201].Value = ((int)(Original_lngFKDepartment));
            this.Adapter.UpdateCommand.Parameters[202].Value = ((int)(Original_lngFKLocation));
            this.Adapter.UpdateCommand.Parameters[203].Value = ((int)(Original_lngFKLUTitle));
            this.Adapter.UpdateCommand.Parameters[204].Value = ((int)(Original_lngFKLUNICode));
            this.Adapter.UpdateCommand.Parameters[205].Value = ((int)(Original_lngFKLUPayrollStatus));
            this.Adapter.UpdateCommand.Parameters[206].Value = ((int)(Original_lngFKLUPaymentMethod));
            this.Adapter.UpdateCommand.Parameters[207].Value = ((int)(Original_lngFKLUVPDBName));
            // Original_blnRecLock at 208 and Original_blnQPayMode at 209 are plain bools with no
            // flag slot. The plus-198 offset still holds here: 10 + 198 and 11 + 198.
            this.Adapter.UpdateCommand.Parameters[208].Value = ((bool)(Original_blnRecLock));
            this.Adapter.UpdateCommand.Parameters[209].Value = ((bool)(Original_blnQPayMode));
            // This is the first flag pair. If Original_strStaffNo is null, [210] gets 1 and [211]
            // gets DBNull; otherwise [210] gets 0 and [211] gets the string. Traced: null gives
            // (1, DBNull), and "A100" gives (0, "A100"). The flag is boxed as int, and 1 means
            // absent. Each such pair adds one extra slot, so the offset from the new-value index
            // grows by one.
            if ((Original_strStaffNo == null)) {
                this.Adapter.UpdateCommand.Parameters[210].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[211].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[210].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[211].Value = ((string)(Original_strStaffNo));
            }
            // Original_strCostCode uses the pair at 212 and 213. Its new value was at 13, so the
            // offset is now 199, one more than before because of the Original_strStaffNo pair.
            if ((Original_strCostCode == null)) {
                this.Adapter.UpdateCommand.Parameters[212].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[213].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[212].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[213].Value = ((string)(Original_strCostCode));
            }
            // Original_strSurname uses 214 and 215, and Original_strForenames 216 and 217, each
            // with its own flag. A null surname with a non-null forename gives (1, DBNull, 0,
            // text).
            if ((Original_strSurname == null)) {
                this.Adapter.UpdateCommand.Parameters[214].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[215].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[214].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[215].Value = ((string)(Original_strSurname));
            }
            if ((Original_strForenames == null)) {
                this.Adapter.UpdateCommand.Parameters[216].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[217].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[216].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[217].Value = ((string)(Original_strForenames));
            }
            // Original_strSalutation uses 218 and 219. It is the fifth string pair in a row, so
            // the offset from the new-value index has grown from 198 to 203.
            if ((Original_strSalutation == null)) {
                this.Adapter.UpdateCommand.Parameters[218].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[219].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[218].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[219].Value = ((string)(Original_strSalutation));
            }
            // For Nullable<int> Original_ values the test is HasValue, so the branches come in the
            // other order: a value writes 0 then the int, and no value writes 1 then DBNull.
            // Traced: Original_lngGender = 1 sets [220] = 0 and [221] = 1. The new lngGender was
            // at 17, and 17 + 203 = 220.
            if ((Original_lngGender.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[220].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[221].Value = ((int)(Original_lngGender.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[220].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[221].Value = global::System.DBNull.Value;
            }
            // Original_strEmailAddress uses the pair at 222 and 223. An empty original is only
            // told apart from a missing one by the flag, not by the value slot.
            if ((Original_strEmailAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[222].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[223].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[222].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[223].Value = ((string)(Original_strEmailAddress));
            }
            // The four Original_ address lines use 224 to 231, two slots each, in line order. Each
            // line's flag is decided only by its own argument.
            if ((Original_strAddress1 == null)) {
                this.Adapter.UpdateCommand.Parameters[224].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[225].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[224].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[225].Value = ((string)(Original_strAddress1));
            }
            if ((Original_strAddress2 == null)) {
                this.Adapter.UpdateCommand.Parameters[226].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[227].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[226].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[227].Value = ((string)(Original_strAddress2));
            }
            if ((Original_strAddress3 == null)) {
                this.Adapter.UpdateCommand.Parameters[228].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[229].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[228].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[229].Value = ((string)(Original_strAddress3));
            }
            if ((Original_strAddress4 == null)) {
                this.Adapter.UpdateCommand.Parameters[230].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[231].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[230].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[231].Value = ((string)(Original_strAddress4));
            }
            // Original_strPostcode uses 232 and 233, and Original_strPhoneNumber uses 234 and 235.
            if ((Original_strPostcode == null)) {
                this.Adapter.UpdateCommand.Parameters[232].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[233].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[232].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[233].Value = ((string)(Original_strPostcode));
            }
            if ((Original_strPhoneNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[234].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[235].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[234].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[235].Value = ((string)(Original_strPhoneNumber));
            }
            // Original_lngMaritalStatus uses 236 and 237. A value of 0 gives the flag 0 and the
            // value 0, which is different from null, where the flag is 1.
            if ((Original_lngMaritalStatus.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[236].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[237].Value = ((int)(Original_lngMaritalStatus.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[236].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[237].Value = global::System.DBNull.Value;
            }
            // Original_dtmDOB, Original_dtmJoinDate and Original_dtmLeaveDate take the pairs
            // 238/239, 240/241 and 242/243. Each value slot holds the full DateTime or DBNull.
            if ((Original_dtmDOB.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[238].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[239].Value = ((System.DateTime)(Original_dtmDOB.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[238].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[239].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmJoinDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[240].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[241].Value = ((System.DateTime)(Original_dtmJoinDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[240].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[241].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmLeaveDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[242].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[243].Value = ((System.DateTime)(Original_dtmLeaveDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[242].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[243].Value = global::System.DBNull.Value;
            }
            // Original_blnDirector at 244 is a bare bool with no flag. Between flagged neighbours
            // the index therefore goes up by one instead of two. Anyone counting indexes must add
            // one per plain value and two per flagged one.
            this.Adapter.UpdateCommand.Parameters[244].Value = ((bool)(Original_blnDirector));
            // Original_dtmDirectorDate uses the pair at 245 and 246.
            if ((Original_dtmDirectorDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[245].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[246].Value = ((System.DateTime)(Original_dtmDirectorDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[245].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[246].Value = global::System.DBNull.Value;
            }
            // Original_blnApplyDirectorNIRules at 247 and Original_blnClearDirectorBFNI at 248 are
            // plain bools with no flag.
            this.Adapter.UpdateCommand.Parameters[247].Value = ((bool)(Original_blnApplyDirectorNIRules));
            this.Adapter.UpdateCommand.Parameters[248].Value = ((bool)(Original_blnClearDirectorBFNI));
            // Original_strCurTaxCode uses 249 and 250. Example: "1250L" gives (0, "1250L") and
            // null gives (1, DBNull).
            if ((Original_strCurTaxCode == null)) {
                this.Adapter.UpdateCommand.Parameters[249].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[250].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[249].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[250].Value = ((string)(Original_strCurTaxCode));
            }
            // Original_blnCumulativeTaxBasis at 251 is a single plain slot.
            this.Adapter.UpdateCommand.Parameters[251].Value = ((bool)(Original_blnCumulativeTaxBasis));
            // Original_lngCalculationType uses the pair at 252 and 253.
            if ((Original_lngCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[252].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[253].Value = ((int)(Original_lngCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[252].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[253].Value = global::System.DBNull.Value;
            }
            // Original_strNINumber uses 254 and 255.
            if ((Original_strNINumber == null)) {
                this.Adapter.UpdateCommand.Parameters[254].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[255].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[254].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[255].Value = ((string)(Original_strNINumber));
            }
            // Three plain Original_ bools take 256, 257 and 258 without flags.
            this.Adapter.UpdateCommand.Parameters[256].Value = ((bool)(Original_blnNIHoliday));
            this.Adapter.UpdateCommand.Parameters[257].Value = ((bool)(Original_blnNICodeChanged));
            this.Adapter.UpdateCommand.Parameters[258].Value = ((bool)(Original_blnProRataFirstPayment));
            // Original_lngProRataCalculationType uses 259 and 260. The two nullable doubles after
            // it use 261/262 and 263/264.
            if ((Original_lngProRataCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[259].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[260].Value = ((int)(Original_lngProRataCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[259].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[260].Value = global::System.DBNull.Value;
            }
            if ((Original_dblProRataDaysWorked.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[261].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[262].Value = ((double)(Original_dblProRataDaysWorked.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[261].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[262].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPayRate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[263].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[264].Value = ((double)(Original_dblPayRate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[263].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[264].Value = global::System.DBNull.Value;
            }
            // Original_blnSalaried at 265 is plain. Original_dtmPayDate takes the pair 266 and
            // 267.
            this.Adapter.UpdateCommand.Parameters[265].Value = ((bool)(Original_blnSalaried));
            if ((Original_dtmPayDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[266].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[267].Value = ((System.DateTime)(Original_dtmPayDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[266].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[267].Value = global::System.DBNull.Value;
            }
            // Original_dblStdHours uses 268 and 269. A value of 0.0 gives flag 0 and value 0.0.
            if ((Original_dblStdHours.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[268].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[269].Value = ((double)(Original_dblStdHours.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[268].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[269].Value = global::System.DBNull.Value;
            }
            // Original_blnPayOvertime at 270 and Original_blnStudentLoan at 271 are plain bools.
            this.Adapter.UpdateCommand.Parameters[270].Value = ((bool)(Original_blnPayOvertime));
            this.Adapter.UpdateCommand.Parameters[271].Value = ((bool)(Original_blnStudentLoan));
            // Five int pairs follow, from 272 to 281. Each Original_ WM value takes an even flag
            // slot and the odd slot after it. For example, Original_lngLastPayWM uses 276 and 277,
            // and Original_lngLastPayStatus uses 280 and 281.
            if ((Original_lngCurTaxPeriodWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[272].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[273].Value = ((int)(Original_lngCurTaxPeriodWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[272].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[273].Value = global::System.DBNull.Value;
            }
            if ((Original_lngCurTaxAtWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[274].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[275].Value = ((int)(Original_lngCurTaxAtWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[274].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[275].Value = global::System.DBNull.Value;
            }
            if ((Original_lngLastPayWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[276].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[277].Value = ((int)(Original_lngLastPayWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[276].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[277].Value = global::System.DBNull.Value;
            }
            if ((Original_lngLastTaxWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[278].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[279].Value = ((int)(Original_lngLastTaxWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[278].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[279].Value = global::System.DBNull.Value;
            }
            if ((Original_lngLastPayStatus.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[280].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[281].Value = ((int)(Original_lngLastPayStatus.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[280].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[281].Value = global::System.DBNull.Value;
            }
            // Original_blnSSPAllowed at 282 is plain. The SSP start date and qualifying days take
            // the pairs 283/284 and 285/286.
            this.Adapter.UpdateCommand.Parameters[282].Value = ((bool)(Original_blnSSPAllowed));
            if ((Original_dtmSSPStartDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[283].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[284].Value = ((System.DateTime)(Original_dtmSSPStartDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[283].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[284].Value = global::System.DBNull.Value;
            }
            if ((Original_lngSSPQualifyingDays.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[285].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[286].Value = ((int)(Original_lngSSPQualifyingDays.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[285].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[286].Value = global::System.DBNull.Value;
            }
            // Original_blnHolidayHours at 287 is plain. The allowance, taken and GP values take
            // 288 to 293 as three flagged pairs.
            this.Adapter.UpdateCommand.Parameters[287].Value = ((bool)(Original_blnHolidayHours));
            if ((Original_dblHolsAllowance.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[288].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[289].Value = ((double)(Original_dblHolsAllowance.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[288].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[289].Value = global::System.DBNull.Value;
            }
            if ((Original_dblHolsTaken.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[290].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[291].Value = ((double)(Original_dblHolsTaken.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[290].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[291].Value = global::System.DBNull.Value;
            }
            if ((Original_dblHolidayGPPer.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[292].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[293].Value = ((double)(Original_dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[292].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[293].Value = global::System.DBNull.Value;
            }
            // Original_blnPensWks at 294 is plain. The two P45 doubles use 295/296 and 297/298.
            this.Adapter.UpdateCommand.Parameters[294].Value = ((bool)(Original_blnPensWks));
            if ((Original_dblP45GP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[295].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[296].Value = ((double)(Original_dblP45GP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[295].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[296].Value = global::System.DBNull.Value;
            }
            if ((Original_dblP45Tax.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[297].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[298].Value = ((double)(Original_dblP45Tax.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[297].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[298].Value = global::System.DBNull.Value;
            }
            // Original_blnPaid, Original_blnIR35 and Original_blnLocked sit at 299, 300 and 301,
            // with no slot between them for strNotes, which has no Original_ argument. Their new
            // values were at 63, 64 and 66.
            this.Adapter.UpdateCommand.Parameters[299].Value = ((bool)(Original_blnPaid));
            this.Adapter.UpdateCommand.Parameters[300].Value = ((bool)(Original_blnIR35));
            this.Adapter.UpdateCommand.Parameters[301].Value = ((bool)(Original_blnLocked));
            // Original_dtmLockedDate uses 302 and 303, and Original_strLockedBy uses 304 and 305.
            // A lock date without a name gives (0, date, 1, DBNull).
            if ((Original_dtmLockedDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[302].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[303].Value = ((System.DateTime)(Original_dtmLockedDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[302].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[303].Value = global::System.DBNull.Value;
            }
            if ((Original_strLockedBy == null)) {
                this.Adapter.UpdateCommand.Parameters[304].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[305].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[304].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[305].Value = ((string)(Original_strLockedBy));
            }
            // Original_dtmCreationDate and Original_dtmModificationDate take 306/307 and 308/309.
            if ((Original_dtmCreationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[306].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[307].Value = ((System.DateTime)(Original_dtmCreationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[306].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[307].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmModificationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[308].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[309].Value = ((System.DateTime)(Original_dtmModificationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[308].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[309].Value = global::System.DBNull.Value;
            }
            // Original_lngStartPayWM uses 310 and 311. Original_dblSalary uses 312 and 313.
            if ((Original_lngStartPayWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[310].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[311].Value = ((int)(Original_lngStartPayWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[310].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[311].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSalary.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[312].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[313].Value = ((double)(Original_dblSalary.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[312].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[313].Value = global::System.DBNull.Value;
            }
            // Original_strIRPRNumber uses 314 and 315. The SSP weeks and last PIW date that follow
            // take 316/317 and 318/319.
            if ((Original_strIRPRNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[314].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[315].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[314].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[315].Value = ((string)(Original_strIRPRNumber));
            }
            if ((Original_lngNoWeeksSSP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[316].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[317].Value = ((int)(Original_lngNoWeeksSSP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[316].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[317].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmLastPIWDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[318].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[319].Value = ((System.DateTime)(Original_dtmLastPIWDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[318].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[319].Value = global::System.DBNull.Value;
            }
            // Three plain Original_ holiday flags take 320, 321 and 322.
            this.Adapter.UpdateCommand.Parameters[320].Value = ((bool)(Original_blnHolCreditsChanged));
            this.Adapter.UpdateCommand.Parameters[321].Value = ((bool)(Original_blnHolDaysChanged));
            this.Adapter.UpdateCommand.Parameters[322].Value = ((bool)(Original_blnRecalcHolCredits));
            // The six holiday-credit Original_ doubles take flagged pairs from 323 to 334. They
            // keep the same BF/CF order as the new values at 79 to 84.
            if ((Original_dblBFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[323].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[324].Value = ((double)(Original_dblBFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[323].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[324].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFHolidayCreditsAccrued.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[325].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[326].Value = ((double)(Original_dblCFHolidayCreditsAccrued.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[325].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[326].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[327].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[328].Value = ((double)(Original_dblBFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[327].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[328].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFHolidayCreditsTaken.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[329].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[330].Value = ((double)(Original_dblCFHolidayCreditsTaken.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[329].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[330].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[331].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[332].Value = ((double)(Original_dblBFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[331].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[332].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCFHolidayCreditsAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[333].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[334].Value = ((double)(Original_dblCFHolidayCreditsAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[333].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[334].Value = global::System.DBNull.Value;
            }
            // Original_dtmStudentLoanStartDate uses 335 and 336.
            if ((Original_dtmStudentLoanStartDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[335].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[336].Value = ((System.DateTime)(Original_dtmStudentLoanStartDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[335].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[336].Value = global::System.DBNull.Value;
            }
            // Original_lngFKLUPayFrequency at 337 is a plain int with no flag, matching its new
            // value at 86.
            this.Adapter.UpdateCommand.Parameters[337].Value = ((int)(Original_lngFKLUPayFrequency));
            // Original_lngCityEmployeeCode uses 338 and 339.
            if ((Original_lngCityEmployeeCode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[338].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[339].Value = ((int)(Original_lngCityEmployeeCode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[338].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[339].Value = global::System.DBNull.Value;
            }
            // The three printed flags take 340, 341 and 342 as plain bools.
            this.Adapter.UpdateCommand.Parameters[340].Value = ((bool)(Original_blnP14P60Printed));
            this.Adapter.UpdateCommand.Parameters[341].Value = ((bool)(Original_blnIRRemittancePrinted));
            this.Adapter.UpdateCommand.Parameters[342].Value = ((bool)(Original_blnP60Printed));
            // Original_strEmailPassword uses 343 and 344, sent exactly as received or as DBNull
            // with flag 1.
            if ((Original_strEmailPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[343].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[344].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[343].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[344].Value = ((string)(Original_strEmailPassword));
            }
            // Original_lngPaymentType uses 345 and 346.
            if ((Original_lngPaymentType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[345].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[346].Value = ((int)(Original_lngPaymentType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[345].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[346].Value = global::System.DBNull.Value;
            }
            // Original_blnFurtherPaymentToBeMade at 347 and Original_blnP38Sdeclaration at 348 are
            // plain.
            this.Adapter.UpdateCommand.Parameters[347].Value = ((bool)(Original_blnFurtherPaymentToBeMade));
            this.Adapter.UpdateCommand.Parameters[348].Value = ((bool)(Original_blnP38Sdeclaration));
            // Original_dtmP45EnteredDate uses 349 and 350.
            if ((Original_dtmP45EnteredDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[349].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[350].Value = ((System.DateTime)(Original_dtmP45EnteredDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[349].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[350].Value = global::System.DBNull.Value;
            }
            // The Original_ P451 correlation ID and status use 351/352 and 353/354.
            if ((Original_strP451CorrelationID == null)) {
                this.Adapter.UpdateCommand.Parameters[351].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[352].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[351].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[352].Value = ((string)(Original_strP451CorrelationID));
            }
            if ((Original_strP451Status == null)) {
                this.Adapter.UpdateCommand.Parameters[353].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[354].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[353].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[354].Value = ((string)(Original_strP451Status));
            }
            // Original_blnWNUDue at 355 is plain. The WNU correlation ID and status use 356/357
            // and 358/359.
            this.Adapter.UpdateCommand.Parameters[355].Value = ((bool)(Original_blnWNUDue));
            if ((Original_strWNUCorrelationID == null)) {
                this.Adapter.UpdateCommand.Parameters[356].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[357].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[356].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[357].Value = ((string)(Original_strWNUCorrelationID));
            }
            if ((Original_strWNUStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[358].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[359].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[358].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[359].Value = ((string)(Original_strWNUStatus));
            }
            // The five Original_ user-defined flags take 360 to 364 with no flag slots.
            this.Adapter.UpdateCommand.Parameters[360].Value = ((bool)(Original_blnUserDefinedFlag1));
            this.Adapter.UpdateCommand.Parameters[361].Value = ((bool)(Original_blnUserDefinedFlag2));
            this.Adapter.UpdateCommand.Parameters[362].Value = ((bool)(Original_blnUserDefinedFlag3));
            this.Adapter.UpdateCommand.Parameters[363].Value = ((bool)(Original_blnUserDefinedFlag4));
            this.Adapter.UpdateCommand.Parameters[364].Value = ((bool)(Original_blnUserDefinedFlag5));
            // Original_strNewTaxCode uses 365 and 366. The plain tax-basis bool takes 367, and the
            // effective date pair takes 368 and 369.
            if ((Original_strNewTaxCode == null)) {
                this.Adapter.UpdateCommand.Parameters[365].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[366].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[365].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[366].Value = ((string)(Original_strNewTaxCode));
            }
            this.Adapter.UpdateCommand.Parameters[367].Value = ((bool)(Original_blnNewTaxCodeTaxBasis));
            if ((Original_dtmNewTaxCodeEffectiveDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[368].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[369].Value = ((System.DateTime)(Original_dtmNewTaxCodeEffectiveDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[368].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[369].Value = global::System.DBNull.Value;
            }
            // Original_dtmSLoanStopDate uses 370 and 371.
            if ((Original_dtmSLoanStopDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[370].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[371].Value = ((System.DateTime)(Original_dtmSLoanStopDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[370].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[371].Value = global::System.DBNull.Value;
            }
            // Original_strP451Error and Original_strWNUError use 372/373 and 374/375.
            if ((Original_strP451Error == null)) {
                this.Adapter.UpdateCommand.Parameters[372].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[373].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[372].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[373].Value = ((string)(Original_strP451Error));
            }
            if ((Original_strWNUError == null)) {
                this.Adapter.UpdateCommand.Parameters[374].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[375].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[374].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[375].Value = ((string)(Original_strWNUError));
            }
            // Original_strOldStaffNo uses 376 and 377.
            if ((Original_strOldStaffNo == null)) {
                this.Adapter.UpdateCommand.Parameters[376].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[377].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[376].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[377].Value = ((string)(Original_strOldStaffNo));
            }
            // Original_dblSubContractorUTR uses 378 and 379, sent as a double like its new value.
            if ((Original_dblSubContractorUTR.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[378].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[379].Value = ((double)(Original_dblSubContractorUTR.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[378].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[379].Value = global::System.DBNull.Value;
            }
            // The trading name, company registration number and subcontractor verification number
            // use the pairs 380/381, 382/383 and 384/385.
            if ((Original_strTradingName == null)) {
                this.Adapter.UpdateCommand.Parameters[380].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[381].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[380].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[381].Value = ((string)(Original_strTradingName));
            }
            if ((Original_strCompanyRegistrationNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[382].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[383].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[382].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[383].Value = ((string)(Original_strCompanyRegistrationNumber));
            }
            if ((Original_strSubcontractorVerificationNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[384].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[385].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[384].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[385].Value = ((string)(Original_strSubcontractorVerificationNumber));
            }
            // Original_lngTaxTreatment uses 386 and 387.
            if ((Original_lngTaxTreatment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[386].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[387].Value = ((int)(Original_lngTaxTreatment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[386].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[387].Value = global::System.DBNull.Value;
            }
            // The three Original_ CIS strings use 388 to 393, one flag pair each.
            if ((Original_strCISCorrelationID == null)) {
                this.Adapter.UpdateCommand.Parameters[388].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[389].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[388].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[389].Value = ((string)(Original_strCISCorrelationID));
            }
            if ((Original_strCISStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[390].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[391].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[390].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[391].Value = ((string)(Original_strCISStatus));
            }
            if ((Original_strCISError == null)) {
                this.Adapter.UpdateCommand.Parameters[392].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[393].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[392].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[393].Value = ((string)(Original_strCISError));
            }
            // Original_lngBusinessType, Original_dblPartnershipUTR and Original_strPartnershipName
            // take 394 to 399.
            if ((Original_lngBusinessType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[394].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[395].Value = ((int)(Original_lngBusinessType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[394].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[395].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPartnershipUTR.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[396].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[397].Value = ((double)(Original_dblPartnershipUTR.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[396].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[397].Value = global::System.DBNull.Value;
            }
            if ((Original_strPartnershipName == null)) {
                this.Adapter.UpdateCommand.Parameters[398].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[399].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[398].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[399].Value = ((string)(Original_strPartnershipName));
            }
            // Original_blnP6Details at 400 and Original_blnSubcontractor at 401 are plain bools.
            this.Adapter.UpdateCommand.Parameters[400].Value = ((bool)(Original_blnP6Details));
            this.Adapter.UpdateCommand.Parameters[401].Value = ((bool)(Original_blnSubcontractor));
            // Original_strHRVerificatioNo uses 402 and 403.
            if ((Original_strHRVerificatioNo == null)) {
                this.Adapter.UpdateCommand.Parameters[402].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[403].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[402].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[403].Value = ((string)(Original_strHRVerificatioNo));
            }
            // The Original_ P453 and P46 received dates use 404/405 and 406/407.
            if ((Original_dtmP453Received.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[404].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[405].Value = ((System.DateTime)(Original_dtmP453Received.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[404].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[405].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmP46Received.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[406].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[407].Value = ((System.DateTime)(Original_dtmP46Received.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[406].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[407].Value = global::System.DBNull.Value;
            }
            // Original_blnSpouseBereaved at 408 is plain. The three P46Pen strings use 409 to 414.
            this.Adapter.UpdateCommand.Parameters[408].Value = ((bool)(Original_blnSpouseBereaved));
            if ((Original_strP46PenCorrId == null)) {
                this.Adapter.UpdateCommand.Parameters[409].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[410].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[409].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[410].Value = ((string)(Original_strP46PenCorrId));
            }
            if ((Original_strP46PenStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[411].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[412].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[411].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[412].Value = ((string)(Original_strP46PenStatus));
            }
            if ((Original_strP46PenError == null)) {
                this.Adapter.UpdateCommand.Parameters[413].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[414].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[413].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[414].Value = ((string)(Original_strP46PenError));
            }
            // Original_blnResetHolidayCredits at 415 is plain. Original_dtmTUPE uses 416 and 417.
            this.Adapter.UpdateCommand.Parameters[415].Value = ((bool)(Original_blnResetHolidayCredits));
            if ((Original_dtmTUPE.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[416].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[417].Value = ((System.DateTime)(Original_dtmTUPE.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[416].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[417].Value = global::System.DBNull.Value;
            }
            // Original_strPhoneNumber2 uses 418 and 419.
            if ((Original_strPhoneNumber2 == null)) {
                this.Adapter.UpdateCommand.Parameters[418].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[419].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[418].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[419].Value = ((string)(Original_strPhoneNumber2));
            }
            // Original_blnApprentice at 420 is plain. The current tax code's effective date uses
            // the pair 421 and 422.
            this.Adapter.UpdateCommand.Parameters[420].Value = ((bool)(Original_blnApprentice));
            if ((Original_dtmEffectiveDateOfCurrentTaxCode.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[421].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[422].Value = ((System.DateTime)(Original_dtmEffectiveDateOfCurrentTaxCode.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[421].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[422].Value = global::System.DBNull.Value;
            }
            // Original_blnMigrationDone uses a flag pair like the other nullables. Traced: null
            // gives (1, DBNull), false gives (0, false) and true gives (0, true). A stored false
            // and a stored null are therefore sent differently.
            if ((Original_blnMigrationDone.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[423].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[424].Value = ((bool)(Original_blnMigrationDone.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[423].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[424].Value = global::System.DBNull.Value;
            }
            // Eight Original_ strings throw ArgumentNullException on null instead of using a flag
            // pair, and Original_strOldIRPRNo is the first. They take a single slot, 425 here. A
            // throw at this point leaves indexes 0 to 424 holding this call's values, with no
            // command run.
            if ((Original_strOldIRPRNo == null)) {
                throw new global::System.ArgumentNullException("Original_strOldIRPRNo");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[425].Value = ((string)(Original_strOldIRPRNo));
            }
            // Original_strPassportNo at 426 and Original_strForeignCountry at 427 are single slots
            // that throw on null.
            if ((Original_strPassportNo == null)) {
                throw new global::System.ArgumentNullException("Original_strPassportNo");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[426].Value = ((string)(Original_strPassportNo));
            }
            if ((Original_strForeignCountry == null)) {
                throw new global::System.ArgumentNullException("Original_strForeignCountry");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[427].Value = ((string)(Original_strForeignCountry));
            }
            // Original_blnIrregularPayment at 428 is plain. Original_strNormalHoursWorked at 429
            // throws on null.
            this.Adapter.UpdateCommand.Parameters[428].Value = ((bool)(Original_blnIrregularPayment));
            if ((Original_strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("Original_strNormalHoursWorked");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[429].Value = ((string)(Original_strNormalHoursWorked));
            }
            // Original_blnFPSSubmitted at 430 is plain. Original_dtmLongTermSicknessenddate uses
            // the last DateTime flag pair, 431 and 432.
            this.Adapter.UpdateCommand.Parameters[430].Value = ((bool)(Original_blnFPSSubmitted));
            if ((Original_dtmLongTermSicknessenddate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[431].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[432].Value = ((System.DateTime)(Original_dtmLongTermSicknessenddate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[431].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[432].Value = global::System.DBNull.Value;
            }
            // The non-nullable Original_ DateTimes start at 433 to 435. Each takes one slot with
            // no flag, so their original values are sent as dates in every case.
            this.Adapter.UpdateCommand.Parameters[433].Value = ((System.DateTime)(Original_dtmWorkerPostponeDate));
            this.Adapter.UpdateCommand.Parameters[434].Value = ((System.DateTime)(Original_dtmJobholderOptOut));
            this.Adapter.UpdateCommand.Parameters[435].Value = ((System.DateTime)(Original_dtmOptInEnrolment));
            // Original_strNVRCorrID at 436 and Original_strNVRStatus at 437 throw on null.
            if ((Original_strNVRCorrID == null)) {
                throw new global::System.ArgumentNullException("Original_strNVRCorrID");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[436].Value = ((string)(Original_strNVRCorrID));
            }
            if ((Original_strNVRStatus == null)) {
                throw new global::System.ArgumentNullException("Original_strNVRStatus");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[437].Value = ((string)(Original_strNVRStatus));
            }
            // Indexes 438 to 442 hold plain Original_ values: a bool, two ints and two bools.
            this.Adapter.UpdateCommand.Parameters[438].Value = ((bool)(Original_blnCasualWorker));
            this.Adapter.UpdateCommand.Parameters[439].Value = ((int)(Original_lngAECategory));
            this.Adapter.UpdateCommand.Parameters[440].Value = ((int)(Original_lngFKLUPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[441].Value = ((bool)(Original_blnExludedFromAE));
            this.Adapter.UpdateCommand.Parameters[442].Value = ((bool)(Original_blnEmpInQualifyingSchemePriorToStaging));
            // Original_dblEYUTaxablePay uses 443 and 444. This is the last flag pair in the
            // method.
            if ((Original_dblEYUTaxablePay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[443].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[444].Value = ((double)(Original_dblEYUTaxablePay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[443].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[444].Value = global::System.DBNull.Value;
            }
            // Indexes 445 to 452 hold plain Original_ DateTimes and bools, one slot each.
            this.Adapter.UpdateCommand.Parameters[445].Value = ((System.DateTime)(Original_dtmAssessAfterOptIn));
            this.Adapter.UpdateCommand.Parameters[446].Value = ((bool)(Original_blnEJTriggeredDuringQualifyingPension));
            this.Adapter.UpdateCommand.Parameters[447].Value = ((System.DateTime)(Original_dtmEmpPostponementEndDate));
            this.Adapter.UpdateCommand.Parameters[448].Value = ((System.DateTime)(Original_dtmDateEmpLastOptedOut));
            this.Adapter.UpdateCommand.Parameters[449].Value = ((System.DateTime)(Original_dtmDateEmpCeasedContribs));
            this.Adapter.UpdateCommand.Parameters[450].Value = ((bool)(Original_blnAlreadyInQualifyingScheme));
            this.Adapter.UpdateCommand.Parameters[451].Value = ((bool)(Original_blnActiveAEPension));
            this.Adapter.UpdateCommand.Parameters[452].Value = ((bool)(Original_blnImpracticalToReportWork));
            // Original_strOptoutRef at 453 throws on null.
            if ((Original_strOptoutRef == null)) {
                throw new global::System.ArgumentNullException("Original_strOptoutRef");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[453].Value = ((string)(Original_strOptoutRef));
            }
            // Indexes 454 to 465 are plain Original_ values, matching the new values at 166 to 177
            // one for one.
            this.Adapter.UpdateCommand.Parameters[454].Value = ((bool)(Original_blnOldPayrollIDUnknown));
            this.Adapter.UpdateCommand.Parameters[455].Value = ((System.DateTime)(Original_dtmEJPostponementDate));
            this.Adapter.UpdateCommand.Parameters[456].Value = ((bool)(Original_blnQualTransferToAE));
            this.Adapter.UpdateCommand.Parameters[457].Value = ((bool)(Original_blnPostponementLetterReceived));
            this.Adapter.UpdateCommand.Parameters[458].Value = ((bool)(Original_blnPensionProviderNotifiedLeaver));
            this.Adapter.UpdateCommand.Parameters[459].Value = ((System.DateTime)(Original_dtmContractualEnrolment));
            this.Adapter.UpdateCommand.Parameters[460].Value = ((int)(Original_lngNOWPensionRecordType));
            this.Adapter.UpdateCommand.Parameters[461].Value = ((int)(Original_lngRetirementAge));
            this.Adapter.UpdateCommand.Parameters[462].Value = ((System.DateTime)(Original_dtmAESchemeJoinDate));
            this.Adapter.UpdateCommand.Parameters[463].Value = ((System.DateTime)(Original_dtmAEEmployeeEligibleDate));
            this.Adapter.UpdateCommand.Parameters[464].Value = ((double)(Original_dblQualifyingEarnings));
            this.Adapter.UpdateCommand.Parameters[465].Value = ((System.DateTime)(Original_dtmCategorisationDate));
            // Original_strVATNumber at 466 throws on null. It is the last Original_ check that can
            // stop the method.
            if ((Original_strVATNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strVATNumber");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[466].Value = ((string)(Original_strVATNumber));
            }
            // Indexes 467 to 483 are plain Original_ values. Original_strAutoEnrolmentNotes does
            // not exist, so Original_blnNoPostponement at 478 follows directly after
            // Original_dtmApprenticeshipEndDate at 477. Original_lngWFKPortalRegistration at 481
            // is boxed as Int64 like its new value.
            this.Adapter.UpdateCommand.Parameters[467].Value = ((System.DateTime)(Original_dtmDateSetToLeft));
            this.Adapter.UpdateCommand.Parameters[468].Value = ((int)(Original_lngWPKEmployee));
            this.Adapter.UpdateCommand.Parameters[469].Value = ((System.DateTime)(Original_dtmBFAlreadyPayingIntoAEScheme));
            this.Adapter.UpdateCommand.Parameters[470].Value = ((System.DateTime)(Original_dtmBFAlreadyPayingIntoQualifyingScheme));
            this.Adapter.UpdateCommand.Parameters[471].Value = ((double)(Original_dblAlreadyPaidEEPension));
            this.Adapter.UpdateCommand.Parameters[472].Value = ((double)(Original_dblAlreadyPaidERPension));
            this.Adapter.UpdateCommand.Parameters[473].Value = ((double)(Original_dblAlreadyPaidAVCPension));
            this.Adapter.UpdateCommand.Parameters[474].Value = ((int)(Original_lngenmPortalRowStatus));
            this.Adapter.UpdateCommand.Parameters[475].Value = ((System.DateTime)(Original_dtmEnrolWorkersSubmissionSent));
            this.Adapter.UpdateCommand.Parameters[476].Value = ((int)(Original_lngenmStudentLoanPlanType));
            this.Adapter.UpdateCommand.Parameters[477].Value = ((System.DateTime)(Original_dtmApprenticeshipEndDate));
            this.Adapter.UpdateCommand.Parameters[478].Value = ((bool)(Original_blnNoPostponement));
            this.Adapter.UpdateCommand.Parameters[479].Value = ((int)(Original_lngenm3YearReenromentStatus));
            this.Adapter.UpdateCommand.Parameters[480].Value = ((int)(Original_lngWFKCompany));
            this.Adapter.UpdateCommand.Parameters[481].Value = ((long)(Original_lngWFKPortalRegistration));
            this.Adapter.UpdateCommand.Parameters[482].Value = ((bool)(Original_blnLeaverSubmittedToPensionSync));
            this.Adapter.UpdateCommand.Parameters[483].Value = ((int)(Original_lngFKPensionSyncTransactionWhereLeaverSubmitted));
            // lngPKEmployee goes in the final slot, 484, apart from Original_lngPKEmployee at 197.
            // The two are set independently from two arguments. Passing 7 and 9 sends 9 to index
            // 484 and 7 to index 197.
            this.Adapter.UpdateCommand.Parameters[484].Value = ((int)(lngPKEmployee));
            // The connection state is read before anything is opened. The finally block below
            // needs it to tell whether this method or the caller opened the connection.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            // ConnectionState is a flags enumeration, so the test masks out the Open bit instead
            // of comparing for equality. Open() is called only when that bit is clear, which
            // avoids the InvalidOperationException that Open throws on a connection that is
            // already open.
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            // returnValue is assigned only inside the try. If ExecuteNonQuery throws, the return
            // below is never reached, so an unassigned value is never returned.
            int returnValue;
            try {
                // The statement runs once with all values from indexes 0 to 484. A database error,
                // timeout or type conversion failure propagates to the caller after the finally
                // block has run.
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only if it was Closed on entry, whether the command
                // succeeded or threw. A connection the caller had already opened stays open, so
                // the caller can run several commands on one connection it manages.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            // The count from ExecuteNonQuery is returned unchanged. The caller decides what a 0
            // means, for example that no row matched the command.
            return returnValue;
        }
    }
}

#pragma warning restore 1591
