#pragma warning disable 1591

namespace DORVAVO.Datasets.Standard.dstCompanyTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblCompanyTableAdapter : global::System.ComponentModel.Component {
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(
                    int lngFKBankAccount, 
                    int lngFKLUPayFrequency, 
                    int lngFKLUBACSFileFormat, 
                    global::System.Nullable<int> lngFKContact, 
                    global::System.Nullable<int> lngFKPayslipReport, 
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
                    string strVPCompanyRef, 
                    string strCompanyName, 
                    string strAddress1, 
                    string strAddress2, 
                    string strAddress3, 
                    string strAddress4, 
                    string strPostcode, 
                    string strCountry, 
                    string strPhoneNumber, 
                    string strTaxRef, 
                    string strAutoPayRef, 
                    string strAutoPayAcNo, 
                    string strAutoPayCustomerNumber, 
                    bool blnDepartment, 
                    bool blnDivision, 
                    bool blnLocation, 
                    global::System.Nullable<int> lngViewByDepartment, 
                    global::System.Nullable<int> lngViewByDivision, 
                    global::System.Nullable<int> lngViewByLocation, 
                    global::System.Nullable<int> lngNICMethod, 
                    global::System.Nullable<int> lngCalculationType, 
                    bool blnSERelief, 
                    bool blnForenamesOnPayslip, 
                    bool blnDisplayForenames, 
                    bool blnShowPayMethod, 
                    bool blnPrintZeroNetPay, 
                    string strEOYPermit, 
                    global::System.Nullable<double> dblRounding, 
                    global::System.Nullable<int> lngStaffNoLength, 
                    bool blnPayPeriodsAccepted, 
                    bool blnClosed, 
                    bool blnLocked, 
                    bool blnTaxCodesUplifted, 
                    bool blnPrintSecurityPayslipBoxes, 
                    bool blnSortByStaffNumber, 
                    bool blnSortByStaffName, 
                    bool blnSortByCurrentTaxPeriod, 
                    bool blnIncludeLeavers, 
                    bool blnAlwaysExpandDisplayTree, 
                    global::System.Nullable<int> lngMigrationToNextTaxYear, 
                    bool blnSinglePayslipPerPage, 
                    bool blnShowBACSHeader, 
                    global::System.Nullable<int> lngSchemeType, 
                    string strECON, 
                    string strECONSuffix, 
                    global::System.Nullable<int> lngECONSchemeType, 
                    global::System.Nullable<System.DateTime> dtmLockedDate, 
                    string strLockedBy, 
                    global::System.Nullable<System.DateTime> dtmCreationDate, 
                    global::System.Nullable<System.DateTime> dtmModificationDate, 
                    string strBACSDefaultPath, 
                    bool blnShowHolidayPay, 
                    bool blnShowEmployersPension, 
                    bool blnPrintSalutation, 
                    bool blnSuppressTitles, 
                    bool blnShowAddressOnPayrollLabels, 
                    bool blnPayifNoHours, 
                    global::System.Nullable<double> dblHolidayGPPer, 
                    global::System.Nullable<double> dblGrossPayLimit, 
                    global::System.Nullable<int> lngTreeViewDisplayOrder, 
                    bool blnShowHolidayCredits, 
                    string strRemittersNarrative, 
                    string strBeneficiaryNarrative, 
                    bool blnPageThrowSections, 
                    bool blnSupressSupercededP11, 
                    bool blnParallelRun, 
                    bool blnBacsReportIncOpenedEmp, 
                    global::System.Nullable<System.DateTime> dtmGoLiveDate, 
                    int lngFKTaxDistrict, 
                    string strCompanyGLCode, 
                    bool blnDisableHolCreditWarning, 
                    bool blnCalcAuditNINetRebate, 
                    bool blnSuppressTitleShading, 
                    bool blnHolCreditsIncStatPayments, 
                    string strSenderId, 
                    string strAuthenicationValue, 
                    string strP14UniqueID, 
                    bool blnEOYAccepted, 
                    string strClientNumber, 
                    global::System.Nullable<int> lngCompanyIndex, 
                    global::System.Nullable<int> lngAverageHoursPeriod, 
                    global::System.Nullable<int> lngFontSize, 
                    bool blnShowEeCostIRRem, 
                    bool blnEmployeePayAdvice, 
                    int lngFKSection, 
                    string strEmailAddress, 
                    string strAccountOfficeRef, 
                    string strAccountOffice, 
                    string strEmailPassword, 
                    global::System.Nullable<System.DateTime> dtmCessationDate, 
                    bool blnFBI2Registered, 
                    bool blnCHAPSAdviceIndicator, 
                    string strCHAPSPaymentNarrative, 
                    string strEOYCorreleationID, 
                    string strEOYStatus, 
                    string strEOYP35PartCorreleationID, 
                    string strEOYP35PartStatus, 
                    string strEOYP14PartCorreleationID, 
                    string strEOYP14PartStatus, 
                    string strEOYError, 
                    string strEOYP35PartError, 
                    string strEOYP14PartError, 
                    bool blnYTDIRRem, 
                    string strUserDefinedLabel1, 
                    string strUserDefinedLabel2, 
                    string strUserDefinedLabel3, 
                    string strUserDefinedLabel4, 
                    string strUserDefinedLabel5, 
                    global::System.Nullable<int> lngFKCompanyExtension, 
                    bool blnWindowedOHPZ1, 
                    string strLogoLocation, 
                    byte[] imgLogo, 
                    string strCoRegNo, 
                    string strVATNo, 
                    string strAccountNo, 
                    bool blnPrePrintedStationary, 
                    bool blnNonDisclosure, 
                    global::System.Nullable<int> lngNextInvoiceNo, 
                    string strPaymentTerms, 
                    string strInvoiceSchedule, 
                    string strInvoiceTemplate, 
                    global::System.Nullable<int> lngInvoiceLines, 
                    string strInvCellEmployeeNo, 
                    string strInvCellEmployeeName, 
                    string strInvCellPosition, 
                    string strInvCellDescription, 
                    string strInvCellRate, 
                    string strInvCellHours, 
                    string strInvCellValue, 
                    string strInvCellReference, 
                    string strInvCellCoRegNo, 
                    string strInvCellVATNo, 
                    string strInvCellInvoiceNo, 
                    string strInvCellInvoiceDate, 
                    string strInvCellPONumber, 
                    string strInvCellAccountNo, 
                    string strInvCellPaymentTerms, 
                    string strInvCellLogo, 
                    string strInvCellTotalNet, 
                    string strInvCellTotalVAT, 
                    string strInvCellInvoiceTotal, 
                    global::System.Nullable<int> lngInvoiceDetailStartRow, 
                    string strInvCellInvoiceHeading, 
                    string strInvoiceFolder, 
                    string strInvCellCustomerAddress, 
                    bool blnSuppressTreeView, 
                    string strSubmissionSerialNo, 
                    global::System.Nullable<int> lngCompanyBacsNo, 
                    bool blnShowERNI, 
                    bool blnAllowHolAccRelease, 
                    string strTemplateRef, 
                    global::System.Nullable<int> lngGALRALIACompanyDatabaseID, 
                    global::System.Nullable<int> lngBasicPayAdjustment, 
                    bool blnThreePartP45Stat, 
                    int lngBacsPaymentType, 
                    bool blnExcludeOnHold, 
                    bool blnShowErsNIEarnOnCalcAudit, 
                    bool blnPrintBoxesOnMasterMailer, 
                    bool blnBankOfAmericaFormat, 
                    string strCMECReference, 
                    bool blnDEOFormat, 
                    bool blnEncryptemail, 
                    bool blnSuppressAddressOPHZ, 
                    string strAPACSBACSNumber, 
                    string strAutoReportsFolder, 
                    bool blnEmailPayslipToEmp, 
                    string strPayFreqMigrated, 
                    global::System.Nullable<bool> blnSalaried, 
                    global::System.Nullable<int> lngTargetPK, 
                    bool blnRTIEnabled, 
                    bool blnBACSTELIP, 
                    int lngFKRTILog, 
                    bool blnRTIOnboarded, 
                    bool blnFinalSubmissionSubmitted, 
                    bool blnIrregularPayment, 
                    string strNormalHoursWorked, 
                    bool blnHolidayHours, 
                    double dblHolsAllowance, 
                    int lngFKLUPaymentMethod, 
                    double dblPayRate, 
                    double dblStdHours, 
                    int lngFKLUPensionSchemeType, 
                    int lngFKLUNICode, 
                    int lngFKPensionFund, 
                    string strFaxNumber, 
                    string strWebsite, 
                    bool blnHMRCPaymentQuarterly, 
                    string strWorkTimes, 
                    string strQuarterlyRptText, 
                    string strQuartRptModified, 
                    string strSignature, 
                    bool blnPayDirect, 
                    global::System.Nullable<double> dblTotalDue, 
                    global::System.Nullable<double> dblEOYTotalSSPRecovery, 
                    string strFooter, 
                    int lngFKContactBureau, 
                    bool blnTotalLinesOnUmbrella, 
                    System.DateTime dtmDutyStart, 
                    System.DateTime dtmDBPasingEnd, 
                    int lngWeeklyPostponement, 
                    int lngTwoWeeklyPostponement, 
                    int lngFourWeeklyPostponement, 
                    int lngMonthlyPostponement, 
                    global::System.Nullable<int> lngEASNumberOfParts, 
                    string strEASUniquePartID, 
                    System.DateTime dtmEPSInactivityDate, 
                    int lngAnnualTaxMonth, 
                    int lngHMRCPayment, 
                    bool blnSplitPAYEScheme, 
                    bool blnOnePageCalcAuditReport, 
                    bool blnForiegnTaxDeduction, 
                    int lngFKAdditionDeductionForiegnTax, 
                    bool blnAllowTalmevikToAssessWorkers, 
                    int lngFKAEPensionSchemeType, 
                    System.DateTime dtmThreeYearAnniversary, 
                    bool blnStagingAssesmentRun, 
                    int lngEmploymentAllowance, 
                    string strCOTAXUTR, 
                    string strSAUTR, 
                    int lngFKBankAccountHMRC, 
                    bool blnUseBankForHMRCREpayments, 
                    bool blnBankAccountDetailsSentToHMRC, 
                    System.DateTime dtmEmpAllowSubmissionDate, 
                    bool blnMicroEmployerTempRelaxation, 
                    bool blnPostponeAssessonStaging, 
                    bool blnPostponeNewEmployees, 
                    bool blnEnableEJPostponement, 
                    bool blnPRPalignedToTaxperiod, 
                    bool blnProRataAgreement, 
                    System.DateTime dtmDelayAssessmentDate, 
                    int lngWeeklyPostponementNewEmp, 
                    int lngTwoWeeklyPostponementNewEmp, 
                    int lngFourWeeklyPostponementNewEmp, 
                    int lngMonthlyPostponementNewEmp, 
                    int lngPostponeAllNewEmps, 
                    int lngWeeklyPostponementEJ, 
                    int lngTwoWeeklyPostponementEJ, 
                    int lngFourWeeklyPostponementEJ, 
                    int lngMonthlyPostponementEJ, 
                    int lngPostponeAllEJs, 
                    bool blnDefineOwnPostponementOnStaging, 
                    bool blnWholeMonthPostponementOnNewEmp, 
                    bool blnWholeMonthPostponementOnEJ, 
                    int lngEffectiveDateOption, 
                    int lngEmailDeliveryMethodEnum, 
                    string strEmailSmtpServer, 
                    int lngEmailSmtpPortNo, 
                    string strEmailLoginName, 
                    string strEmailLoginPassword, 
                    string strEmailSenderName, 
                    double dblBFEmpAllowance, 
                    int lngEASetAndEPSSubmittedPeriod, 
                    bool blnEmailSmtpSSL, 
                    string strEmailSenderAddress, 
                    System.DateTime dtmLastDateOfReportedInactivity, 
                    string strEmailSubject, 
                    string strEmailMessage, 
                    int lngenmPortalStatus, 
                    long lngWPKCompany, 
                    int lngenmPortalRowStatus, 
                    int lngEABroughtForwardPeriod, 
                    bool blnAEActionPlanCreated, 
                    bool blnAECostAnalysisProduced, 
                    bool blnAEEmployerDataVerified, 
                    bool blnAEDeclarationOfComplianceSubmitted, 
                    bool blnTalmevikToSubmitAEComms, 
                    bool blnTalmevikToProduceAELetters, 
                    string strCompanyEmailSubject, 
                    string strCompanyEmailMessage, 
                    bool blnNestRetrieveCurrentSetupDetails, 
                    int lngenmMonthlyPayslipDateSetting, 
                    int lngDayOfMonth, 
                    int lngenmWeekInMonth, 
                    int lngenmDayOfWeek, 
                    string strAutoEnrolmentNotes, 
                    System.DateTime dtmNextThreeYearAnniversary, 
                    int lngFKLUInvoiceFrequency, 
                    int lngenmInvoiceMethod, 
                    int lngInvoiceDueDays, 
                    int lngenmAutoChaseLevel, 
                    bool blnVATApplicable, 
                    bool blnEnableInvoicing, 
                    string strInvoicePrefix, 
                    string strInvoiceSuffix, 
                    int lngInvoiceNumberSeed, 
                    int lngenmPayPeriodPRPType, 
                    string strAutoEnrolmentLetter, 
                    string strAutoEnrolmentInsert, 
                    string strNonEnrolmentLetter, 
                    string strPostponementLetter, 
                    System.DateTime dtmLastSyncedWithPensionProvider, 
                    System.DateTime dtmReEnrolmentDate, 
                    string strCompaniesHouseNumber, 
                    string strMiraRexLetterCode, 
                    bool blnCompanyAutoEnrolmentSettingsSelected, 
                    bool blnQualifyingEarningsConfigured, 
                    int lngenmNetToGrossPensionOperation, 
                    string strAccountingReference, 
                    int lngenmBillingModel, 
                    long lngWFKPortalRegistration, 
                    int lngenmApprenticeLevyClaimStatus, 
                    double dblApprenticeLevyAllowance, 
                    double dblBFApprenticeLevyPaid, 
                    int lngApprenticeLevyBFPeriod, 
                    bool blnAERedeclarationOfComplianceSubmitted, 
                    double dblInvoiceDiscountAmount, 
                    bool blnBasicPlusHolidayInUmbrellaEarnings, 
                    double dblApprenticeLevyOverride, 
                    double dblApprenticeLevyAllowanceOverride, 
                    int lngenmInvoiceDateOption, 
                    string strBACSReference, 
                    int lngenmPortalSynchronisation, 
                    int lngenmEmployeePortalAccess, 
                    int lngenmEmployeePayslipReleaseTiming, 
                    int lngenmEmployeeP60ReleaseTiming, 
                    int lngenmEmployeeP45ReleaseTiming, 
                    int lngenmPayslipType, 
                    int lngenmCompanyPortalAccess, 
                    int lngenmAllowCompanyToSetRemittancePaid, 
                    int Original_lngPKCompany, 
                    int Original_lngFKBankAccount, 
                    int Original_lngFKLUPayFrequency, 
                    int Original_lngFKLUBACSFileFormat, 
                    global::System.Nullable<int> Original_lngFKContact, 
                    global::System.Nullable<int> Original_lngFKPayslipReport, 
                    string Original_strGLCode, 
                    int Original_lngGLCodeCompanyLength, 
                    int Original_lngGLCodeDivisionLength, 
                    int Original_lngGLCodeDepartmentLength, 
                    int Original_lngGLCodeLocationLength, 
                    int Original_lngGLCodeEventLength, 
                    int Original_lngGLCodeCompanyPosition, 
                    int Original_lngGLCodeDivisionPosition, 
                    int Original_lngGLCodeDepartmentPosition, 
                    int Original_lngGLCodeLocationPosition, 
                    int Original_lngGLCodeEventPosition, 
                    string Original_strVPCompanyRef, 
                    string Original_strCompanyName, 
                    string Original_strAddress1, 
                    string Original_strAddress2, 
                    string Original_strAddress3, 
                    string Original_strAddress4, 
                    string Original_strPostcode, 
                    string Original_strCountry, 
                    string Original_strPhoneNumber, 
                    string Original_strTaxRef, 
                    string Original_strAutoPayRef, 
                    string Original_strAutoPayAcNo, 
                    string Original_strAutoPayCustomerNumber, 
                    bool Original_blnDepartment, 
                    bool Original_blnDivision, 
                    bool Original_blnLocation, 
                    global::System.Nullable<int> Original_lngViewByDepartment, 
                    global::System.Nullable<int> Original_lngViewByDivision, 
                    global::System.Nullable<int> Original_lngViewByLocation, 
                    global::System.Nullable<int> Original_lngNICMethod, 
                    global::System.Nullable<int> Original_lngCalculationType, 
                    bool Original_blnSERelief, 
                    bool Original_blnForenamesOnPayslip, 
                    bool Original_blnDisplayForenames, 
                    bool Original_blnShowPayMethod, 
                    bool Original_blnPrintZeroNetPay, 
                    string Original_strEOYPermit, 
                    global::System.Nullable<double> Original_dblRounding, 
                    global::System.Nullable<int> Original_lngStaffNoLength, 
                    bool Original_blnPayPeriodsAccepted, 
                    bool Original_blnClosed, 
                    bool Original_blnLocked, 
                    bool Original_blnTaxCodesUplifted, 
                    bool Original_blnPrintSecurityPayslipBoxes, 
                    bool Original_blnSortByStaffNumber, 
                    bool Original_blnSortByStaffName, 
                    bool Original_blnSortByCurrentTaxPeriod, 
                    bool Original_blnIncludeLeavers, 
                    bool Original_blnAlwaysExpandDisplayTree, 
                    global::System.Nullable<int> Original_lngMigrationToNextTaxYear, 
                    bool Original_blnSinglePayslipPerPage, 
                    bool Original_blnShowBACSHeader, 
                    global::System.Nullable<int> Original_lngSchemeType, 
                    string Original_strECON, 
                    string Original_strECONSuffix, 
                    global::System.Nullable<int> Original_lngECONSchemeType, 
                    global::System.Nullable<System.DateTime> Original_dtmLockedDate, 
                    string Original_strLockedBy, 
                    global::System.Nullable<System.DateTime> Original_dtmCreationDate, 
                    global::System.Nullable<System.DateTime> Original_dtmModificationDate, 
                    string Original_strBACSDefaultPath, 
                    bool Original_blnShowHolidayPay, 
                    bool Original_blnShowEmployersPension, 
                    bool Original_blnPrintSalutation, 
                    bool Original_blnSuppressTitles, 
                    bool Original_blnShowAddressOnPayrollLabels, 
                    bool Original_blnPayifNoHours, 
                    global::System.Nullable<double> Original_dblHolidayGPPer, 
                    global::System.Nullable<double> Original_dblGrossPayLimit, 
                    global::System.Nullable<int> Original_lngTreeViewDisplayOrder, 
                    bool Original_blnShowHolidayCredits, 
                    string Original_strRemittersNarrative, 
                    string Original_strBeneficiaryNarrative, 
                    bool Original_blnPageThrowSections, 
                    bool Original_blnSupressSupercededP11, 
                    bool Original_blnParallelRun, 
                    bool Original_blnBacsReportIncOpenedEmp, 
                    global::System.Nullable<System.DateTime> Original_dtmGoLiveDate, 
                    int Original_lngFKTaxDistrict, 
                    string Original_strCompanyGLCode, 
                    bool Original_blnDisableHolCreditWarning, 
                    bool Original_blnCalcAuditNINetRebate, 
                    bool Original_blnSuppressTitleShading, 
                    bool Original_blnHolCreditsIncStatPayments, 
                    string Original_strSenderId, 
                    string Original_strAuthenicationValue, 
                    string Original_strP14UniqueID, 
                    bool Original_blnEOYAccepted, 
                    string Original_strClientNumber, 
                    global::System.Nullable<int> Original_lngCompanyIndex, 
                    global::System.Nullable<int> Original_lngAverageHoursPeriod, 
                    global::System.Nullable<int> Original_lngFontSize, 
                    bool Original_blnShowEeCostIRRem, 
                    bool Original_blnEmployeePayAdvice, 
                    int Original_lngFKSection, 
                    string Original_strEmailAddress, 
                    string Original_strAccountOfficeRef, 
                    string Original_strAccountOffice, 
                    string Original_strEmailPassword, 
                    global::System.Nullable<System.DateTime> Original_dtmCessationDate, 
                    bool Original_blnFBI2Registered, 
                    bool Original_blnCHAPSAdviceIndicator, 
                    string Original_strCHAPSPaymentNarrative, 
                    string Original_strEOYCorreleationID, 
                    string Original_strEOYStatus, 
                    string Original_strEOYP35PartCorreleationID, 
                    string Original_strEOYP35PartStatus, 
                    string Original_strEOYP14PartCorreleationID, 
                    string Original_strEOYP14PartStatus, 
                    string Original_strEOYError, 
                    string Original_strEOYP35PartError, 
                    string Original_strEOYP14PartError, 
                    bool Original_blnYTDIRRem, 
                    string Original_strUserDefinedLabel1, 
                    string Original_strUserDefinedLabel2, 
                    string Original_strUserDefinedLabel3, 
                    string Original_strUserDefinedLabel4, 
                    string Original_strUserDefinedLabel5, 
                    global::System.Nullable<int> Original_lngFKCompanyExtension, 
                    bool Original_blnWindowedOHPZ1, 
                    string Original_strLogoLocation, 
                    string Original_strCoRegNo, 
                    string Original_strVATNo, 
                    string Original_strAccountNo, 
                    bool Original_blnPrePrintedStationary, 
                    bool Original_blnNonDisclosure, 
                    global::System.Nullable<int> Original_lngNextInvoiceNo, 
                    string Original_strPaymentTerms, 
                    string Original_strInvoiceSchedule, 
                    string Original_strInvoiceTemplate, 
                    global::System.Nullable<int> Original_lngInvoiceLines, 
                    string Original_strInvCellEmployeeNo, 
                    string Original_strInvCellEmployeeName, 
                    string Original_strInvCellPosition, 
                    string Original_strInvCellDescription, 
                    string Original_strInvCellRate, 
                    string Original_strInvCellHours, 
                    string Original_strInvCellValue, 
                    string Original_strInvCellReference, 
                    string Original_strInvCellCoRegNo, 
                    string Original_strInvCellVATNo, 
                    string Original_strInvCellInvoiceNo, 
                    string Original_strInvCellInvoiceDate, 
                    string Original_strInvCellPONumber, 
                    string Original_strInvCellAccountNo, 
                    string Original_strInvCellPaymentTerms, 
                    string Original_strInvCellLogo, 
                    string Original_strInvCellTotalNet, 
                    string Original_strInvCellTotalVAT, 
                    string Original_strInvCellInvoiceTotal, 
                    global::System.Nullable<int> Original_lngInvoiceDetailStartRow, 
                    string Original_strInvCellInvoiceHeading, 
                    string Original_strInvoiceFolder, 
                    string Original_strInvCellCustomerAddress, 
                    bool Original_blnSuppressTreeView, 
                    string Original_strSubmissionSerialNo, 
                    global::System.Nullable<int> Original_lngCompanyBacsNo, 
                    bool Original_blnShowERNI, 
                    bool Original_blnAllowHolAccRelease, 
                    string Original_strTemplateRef, 
                    global::System.Nullable<int> Original_lngGALRALIACompanyDatabaseID, 
                    global::System.Nullable<int> Original_lngBasicPayAdjustment, 
                    bool Original_blnThreePartP45Stat, 
                    int Original_lngBacsPaymentType, 
                    bool Original_blnExcludeOnHold, 
                    bool Original_blnShowErsNIEarnOnCalcAudit, 
                    bool Original_blnPrintBoxesOnMasterMailer, 
                    bool Original_blnBankOfAmericaFormat, 
                    string Original_strCMECReference, 
                    bool Original_blnDEOFormat, 
                    bool Original_blnEncryptemail, 
                    bool Original_blnSuppressAddressOPHZ, 
                    string Original_strAPACSBACSNumber, 
                    string Original_strAutoReportsFolder, 
                    bool Original_blnEmailPayslipToEmp, 
                    string Original_strPayFreqMigrated, 
                    global::System.Nullable<bool> Original_blnSalaried, 
                    global::System.Nullable<int> Original_lngTargetPK, 
                    bool Original_blnRTIEnabled, 
                    bool Original_blnBACSTELIP, 
                    int Original_lngFKRTILog, 
                    bool Original_blnRTIOnboarded, 
                    bool Original_blnFinalSubmissionSubmitted, 
                    bool Original_blnIrregularPayment, 
                    string Original_strNormalHoursWorked, 
                    bool Original_blnHolidayHours, 
                    double Original_dblHolsAllowance, 
                    int Original_lngFKLUPaymentMethod, 
                    double Original_dblPayRate, 
                    double Original_dblStdHours, 
                    int Original_lngFKLUPensionSchemeType, 
                    int Original_lngFKLUNICode, 
                    int Original_lngFKPensionFund, 
                    string Original_strFaxNumber, 
                    string Original_strWebsite, 
                    bool Original_blnHMRCPaymentQuarterly, 
                    string Original_strWorkTimes, 
                    bool Original_blnPayDirect, 
                    global::System.Nullable<double> Original_dblTotalDue, 
                    global::System.Nullable<double> Original_dblEOYTotalSSPRecovery, 
                    string Original_strFooter, 
                    int Original_lngFKContactBureau, 
                    bool Original_blnTotalLinesOnUmbrella, 
                    System.DateTime Original_dtmDutyStart, 
                    System.DateTime Original_dtmDBPasingEnd, 
                    int Original_lngWeeklyPostponement, 
                    int Original_lngTwoWeeklyPostponement, 
                    int Original_lngFourWeeklyPostponement, 
                    int Original_lngMonthlyPostponement, 
                    global::System.Nullable<int> Original_lngEASNumberOfParts, 
                    string Original_strEASUniquePartID, 
                    System.DateTime Original_dtmEPSInactivityDate, 
                    int Original_lngAnnualTaxMonth, 
                    int Original_lngHMRCPayment, 
                    bool Original_blnSplitPAYEScheme, 
                    bool Original_blnOnePageCalcAuditReport, 
                    bool Original_blnForiegnTaxDeduction, 
                    int Original_lngFKAdditionDeductionForiegnTax, 
                    bool Original_blnAllowTalmevikToAssessWorkers, 
                    int Original_lngFKAEPensionSchemeType, 
                    System.DateTime Original_dtmThreeYearAnniversary, 
                    bool Original_blnStagingAssesmentRun, 
                    int Original_lngEmploymentAllowance, 
                    string Original_strCOTAXUTR, 
                    string Original_strSAUTR, 
                    int Original_lngFKBankAccountHMRC, 
                    bool Original_blnUseBankForHMRCREpayments, 
                    bool Original_blnBankAccountDetailsSentToHMRC, 
                    System.DateTime Original_dtmEmpAllowSubmissionDate, 
                    bool Original_blnMicroEmployerTempRelaxation, 
                    bool Original_blnPostponeAssessonStaging, 
                    bool Original_blnPostponeNewEmployees, 
                    bool Original_blnEnableEJPostponement, 
                    bool Original_blnPRPalignedToTaxperiod, 
                    bool Original_blnProRataAgreement, 
                    System.DateTime Original_dtmDelayAssessmentDate, 
                    int Original_lngWeeklyPostponementNewEmp, 
                    int Original_lngTwoWeeklyPostponementNewEmp, 
                    int Original_lngFourWeeklyPostponementNewEmp, 
                    int Original_lngMonthlyPostponementNewEmp, 
                    int Original_lngPostponeAllNewEmps, 
                    int Original_lngWeeklyPostponementEJ, 
                    int Original_lngTwoWeeklyPostponementEJ, 
                    int Original_lngFourWeeklyPostponementEJ, 
                    int Original_lngMonthlyPostponementEJ, 
                    int Original_lngPostponeAllEJs, 
                    bool Original_blnDefineOwnPostponementOnStaging, 
                    bool Original_blnWholeMonthPostponementOnNewEmp, 
                    bool Original_blnWholeMonthPostponementOnEJ, 
                    int Original_lngEffectiveDateOption, 
                    int Original_lngEmailDeliveryMethodEnum, 
                    string Original_strEmailSmtpServer, 
                    int Original_lngEmailSmtpPortNo, 
                    string Original_strEmailLoginName, 
                    string Original_strEmailLoginPassword, 
                    string Original_strEmailSenderName, 
                    double Original_dblBFEmpAllowance, 
                    int Original_lngEASetAndEPSSubmittedPeriod, 
                    bool Original_blnEmailSmtpSSL, 
                    string Original_strEmailSenderAddress, 
                    System.DateTime Original_dtmLastDateOfReportedInactivity, 
                    int Original_lngenmPortalStatus, 
                    long Original_lngWPKCompany, 
                    int Original_lngenmPortalRowStatus, 
                    int Original_lngEABroughtForwardPeriod, 
                    bool Original_blnAEActionPlanCreated, 
                    bool Original_blnAECostAnalysisProduced, 
                    bool Original_blnAEEmployerDataVerified, 
                    bool Original_blnAEDeclarationOfComplianceSubmitted, 
                    bool Original_blnTalmevikToSubmitAEComms, 
                    bool Original_blnTalmevikToProduceAELetters, 
                    bool Original_blnNestRetrieveCurrentSetupDetails, 
                    int Original_lngenmMonthlyPayslipDateSetting, 
                    int Original_lngDayOfMonth, 
                    int Original_lngenmWeekInMonth, 
                    int Original_lngenmDayOfWeek, 
                    System.DateTime Original_dtmNextThreeYearAnniversary, 
                    int Original_lngFKLUInvoiceFrequency, 
                    int Original_lngenmInvoiceMethod, 
                    int Original_lngInvoiceDueDays, 
                    int Original_lngenmAutoChaseLevel, 
                    bool Original_blnVATApplicable, 
                    bool Original_blnEnableInvoicing, 
                    string Original_strInvoicePrefix, 
                    string Original_strInvoiceSuffix, 
                    int Original_lngInvoiceNumberSeed, 
                    int Original_lngenmPayPeriodPRPType, 
                    System.DateTime Original_dtmLastSyncedWithPensionProvider, 
                    System.DateTime Original_dtmReEnrolmentDate, 
                    string Original_strCompaniesHouseNumber, 
                    string Original_strMiraRexLetterCode, 
                    bool Original_blnCompanyAutoEnrolmentSettingsSelected, 
                    bool Original_blnQualifyingEarningsConfigured, 
                    int Original_lngenmNetToGrossPensionOperation, 
                    string Original_strAccountingReference, 
                    int Original_lngenmBillingModel, 
                    long Original_lngWFKPortalRegistration, 
                    int Original_lngenmApprenticeLevyClaimStatus, 
                    double Original_dblApprenticeLevyAllowance, 
                    double Original_dblBFApprenticeLevyPaid, 
                    int Original_lngApprenticeLevyBFPeriod, 
                    bool Original_blnAERedeclarationOfComplianceSubmitted, 
                    double Original_dblInvoiceDiscountAmount, 
                    bool Original_blnBasicPlusHolidayInUmbrellaEarnings, 
                    double Original_dblApprenticeLevyOverride, 
                    double Original_dblApprenticeLevyAllowanceOverride, 
                    int Original_lngenmInvoiceDateOption, 
                    string Original_strBACSReference, 
                    int Original_lngenmPortalSynchronisation, 
                    int Original_lngenmEmployeePortalAccess, 
                    int Original_lngenmEmployeePayslipReleaseTiming, 
                    int Original_lngenmEmployeeP60ReleaseTiming, 
                    int Original_lngenmEmployeeP45ReleaseTiming, 
                    int Original_lngenmPayslipType, 
                    int Original_lngenmCompanyPortalAccess, 
                    int Original_lngenmAllowCompanyToSetRemittancePaid, 
                    int lngPKCompany) {
            this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKBankAccount));
            this.Adapter.UpdateCommand.Parameters[1].Value = ((int)(lngFKLUPayFrequency));
            this.Adapter.UpdateCommand.Parameters[2].Value = ((int)(lngFKLUBACSFileFormat));
            if ((lngFKContact.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((int)(lngFKContact.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayslipReport.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((int)(lngFKPayslipReport.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((strGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((string)(strGLCode));
            }
            this.Adapter.UpdateCommand.Parameters[6].Value = ((int)(lngGLCodeCompanyLength));
            this.Adapter.UpdateCommand.Parameters[7].Value = ((int)(lngGLCodeDivisionLength));
            this.Adapter.UpdateCommand.Parameters[8].Value = ((int)(lngGLCodeDepartmentLength));
            this.Adapter.UpdateCommand.Parameters[9].Value = ((int)(lngGLCodeLocationLength));
            this.Adapter.UpdateCommand.Parameters[10].Value = ((int)(lngGLCodeEventLength));
            this.Adapter.UpdateCommand.Parameters[11].Value = ((int)(lngGLCodeCompanyPosition));
            this.Adapter.UpdateCommand.Parameters[12].Value = ((int)(lngGLCodeDivisionPosition));
            this.Adapter.UpdateCommand.Parameters[13].Value = ((int)(lngGLCodeDepartmentPosition));
            this.Adapter.UpdateCommand.Parameters[14].Value = ((int)(lngGLCodeLocationPosition));
            this.Adapter.UpdateCommand.Parameters[15].Value = ((int)(lngGLCodeEventPosition));
            if ((strVPCompanyRef == null)) {
                this.Adapter.UpdateCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[16].Value = ((string)(strVPCompanyRef));
            }
            if ((strCompanyName == null)) {
                this.Adapter.UpdateCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[17].Value = ((string)(strCompanyName));
            }
            if ((strAddress1 == null)) {
                this.Adapter.UpdateCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[18].Value = ((string)(strAddress1));
            }
            if ((strAddress2 == null)) {
                this.Adapter.UpdateCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[19].Value = ((string)(strAddress2));
            }
            if ((strAddress3 == null)) {
                this.Adapter.UpdateCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[20].Value = ((string)(strAddress3));
            }
            if ((strAddress4 == null)) {
                this.Adapter.UpdateCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[21].Value = ((string)(strAddress4));
            }
            if ((strPostcode == null)) {
                this.Adapter.UpdateCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[22].Value = ((string)(strPostcode));
            }
            if ((strCountry == null)) {
                this.Adapter.UpdateCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[23].Value = ((string)(strCountry));
            }
            if ((strPhoneNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((string)(strPhoneNumber));
            }
            if ((strTaxRef == null)) {
                this.Adapter.UpdateCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[25].Value = ((string)(strTaxRef));
            }
            if ((strAutoPayRef == null)) {
                this.Adapter.UpdateCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[26].Value = ((string)(strAutoPayRef));
            }
            if ((strAutoPayAcNo == null)) {
                this.Adapter.UpdateCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[27].Value = ((string)(strAutoPayAcNo));
            }
            if ((strAutoPayCustomerNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[28].Value = ((string)(strAutoPayCustomerNumber));
            }
            this.Adapter.UpdateCommand.Parameters[29].Value = ((bool)(blnDepartment));
            this.Adapter.UpdateCommand.Parameters[30].Value = ((bool)(blnDivision));
            this.Adapter.UpdateCommand.Parameters[31].Value = ((bool)(blnLocation));
            if ((lngViewByDepartment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[32].Value = ((int)(lngViewByDepartment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((lngViewByDivision.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((int)(lngViewByDivision.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((lngViewByLocation.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[34].Value = ((int)(lngViewByLocation.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((lngNICMethod.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((int)(lngNICMethod.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((lngCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[36].Value = ((int)(lngCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[37].Value = ((bool)(blnSERelief));
            this.Adapter.UpdateCommand.Parameters[38].Value = ((bool)(blnForenamesOnPayslip));
            this.Adapter.UpdateCommand.Parameters[39].Value = ((bool)(blnDisplayForenames));
            this.Adapter.UpdateCommand.Parameters[40].Value = ((bool)(blnShowPayMethod));
            this.Adapter.UpdateCommand.Parameters[41].Value = ((bool)(blnPrintZeroNetPay));
            if ((strEOYPermit == null)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((string)(strEOYPermit));
            }
            if ((dblRounding.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[43].Value = ((double)(dblRounding.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((lngStaffNoLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[44].Value = ((int)(lngStaffNoLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[45].Value = ((bool)(blnPayPeriodsAccepted));
            this.Adapter.UpdateCommand.Parameters[46].Value = ((bool)(blnClosed));
            this.Adapter.UpdateCommand.Parameters[47].Value = ((bool)(blnLocked));
            this.Adapter.UpdateCommand.Parameters[48].Value = ((bool)(blnTaxCodesUplifted));
            this.Adapter.UpdateCommand.Parameters[49].Value = ((bool)(blnPrintSecurityPayslipBoxes));
            this.Adapter.UpdateCommand.Parameters[50].Value = ((bool)(blnSortByStaffNumber));
            this.Adapter.UpdateCommand.Parameters[51].Value = ((bool)(blnSortByStaffName));
            this.Adapter.UpdateCommand.Parameters[52].Value = ((bool)(blnSortByCurrentTaxPeriod));
            this.Adapter.UpdateCommand.Parameters[53].Value = ((bool)(blnIncludeLeavers));
            this.Adapter.UpdateCommand.Parameters[54].Value = ((bool)(blnAlwaysExpandDisplayTree));
            if ((lngMigrationToNextTaxYear.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[55].Value = ((int)(lngMigrationToNextTaxYear.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[56].Value = ((bool)(blnSinglePayslipPerPage));
            this.Adapter.UpdateCommand.Parameters[57].Value = ((bool)(blnShowBACSHeader));
            if ((lngSchemeType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[58].Value = ((int)(lngSchemeType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((strECON == null)) {
                this.Adapter.UpdateCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[59].Value = ((string)(strECON));
            }
            if ((strECONSuffix == null)) {
                this.Adapter.UpdateCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[60].Value = ((string)(strECONSuffix));
            }
            if ((lngECONSchemeType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[61].Value = ((int)(lngECONSchemeType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dtmLockedDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[62].Value = ((System.DateTime)(dtmLockedDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((strLockedBy == null)) {
                this.Adapter.UpdateCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[63].Value = ((string)(strLockedBy));
            }
            if ((dtmCreationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[64].Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((dtmModificationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((System.DateTime)(dtmModificationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((strBACSDefaultPath == null)) {
                this.Adapter.UpdateCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[66].Value = ((string)(strBACSDefaultPath));
            }
            this.Adapter.UpdateCommand.Parameters[67].Value = ((bool)(blnShowHolidayPay));
            this.Adapter.UpdateCommand.Parameters[68].Value = ((bool)(blnShowEmployersPension));
            this.Adapter.UpdateCommand.Parameters[69].Value = ((bool)(blnPrintSalutation));
            this.Adapter.UpdateCommand.Parameters[70].Value = ((bool)(blnSuppressTitles));
            this.Adapter.UpdateCommand.Parameters[71].Value = ((bool)(blnShowAddressOnPayrollLabels));
            this.Adapter.UpdateCommand.Parameters[72].Value = ((bool)(blnPayifNoHours));
            if ((dblHolidayGPPer.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((double)(dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((dblGrossPayLimit.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[74].Value = ((double)(dblGrossPayLimit.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((lngTreeViewDisplayOrder.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((int)(lngTreeViewDisplayOrder.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[76].Value = ((bool)(blnShowHolidayCredits));
            if ((strRemittersNarrative == null)) {
                this.Adapter.UpdateCommand.Parameters[77].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((string)(strRemittersNarrative));
            }
            if ((strBeneficiaryNarrative == null)) {
                this.Adapter.UpdateCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[78].Value = ((string)(strBeneficiaryNarrative));
            }
            this.Adapter.UpdateCommand.Parameters[79].Value = ((bool)(blnPageThrowSections));
            this.Adapter.UpdateCommand.Parameters[80].Value = ((bool)(blnSupressSupercededP11));
            this.Adapter.UpdateCommand.Parameters[81].Value = ((bool)(blnParallelRun));
            this.Adapter.UpdateCommand.Parameters[82].Value = ((bool)(blnBacsReportIncOpenedEmp));
            if ((dtmGoLiveDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((System.DateTime)(dtmGoLiveDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[84].Value = ((int)(lngFKTaxDistrict));
            if ((strCompanyGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((string)(strCompanyGLCode));
            }
            this.Adapter.UpdateCommand.Parameters[86].Value = ((bool)(blnDisableHolCreditWarning));
            this.Adapter.UpdateCommand.Parameters[87].Value = ((bool)(blnCalcAuditNINetRebate));
            this.Adapter.UpdateCommand.Parameters[88].Value = ((bool)(blnSuppressTitleShading));
            this.Adapter.UpdateCommand.Parameters[89].Value = ((bool)(blnHolCreditsIncStatPayments));
            if ((strSenderId == null)) {
                this.Adapter.UpdateCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[90].Value = ((string)(strSenderId));
            }
            if ((strAuthenicationValue == null)) {
                this.Adapter.UpdateCommand.Parameters[91].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((string)(strAuthenicationValue));
            }
            if ((strP14UniqueID == null)) {
                this.Adapter.UpdateCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[92].Value = ((string)(strP14UniqueID));
            }
            this.Adapter.UpdateCommand.Parameters[93].Value = ((bool)(blnEOYAccepted));
            if ((strClientNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[94].Value = ((string)(strClientNumber));
            }
            if ((lngCompanyIndex.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((int)(lngCompanyIndex.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[95].Value = global::System.DBNull.Value;
            }
            if ((lngAverageHoursPeriod.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[96].Value = ((int)(lngAverageHoursPeriod.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            if ((lngFontSize.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((int)(lngFontSize.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[98].Value = ((bool)(blnShowEeCostIRRem));
            this.Adapter.UpdateCommand.Parameters[99].Value = ((bool)(blnEmployeePayAdvice));
            this.Adapter.UpdateCommand.Parameters[100].Value = ((int)(lngFKSection));
            if ((strEmailAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[101].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[101].Value = ((string)(strEmailAddress));
            }
            if ((strAccountOfficeRef == null)) {
                this.Adapter.UpdateCommand.Parameters[102].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[102].Value = ((string)(strAccountOfficeRef));
            }
            if ((strAccountOffice == null)) {
                this.Adapter.UpdateCommand.Parameters[103].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[103].Value = ((string)(strAccountOffice));
            }
            if ((strEmailPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[104].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[104].Value = ((string)(strEmailPassword));
            }
            if ((dtmCessationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[105].Value = ((System.DateTime)(dtmCessationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[105].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[106].Value = ((bool)(blnFBI2Registered));
            this.Adapter.UpdateCommand.Parameters[107].Value = ((bool)(blnCHAPSAdviceIndicator));
            if ((strCHAPSPaymentNarrative == null)) {
                this.Adapter.UpdateCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[108].Value = ((string)(strCHAPSPaymentNarrative));
            }
            if ((strEOYCorreleationID == null)) {
                this.Adapter.UpdateCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[109].Value = ((string)(strEOYCorreleationID));
            }
            if ((strEOYStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[110].Value = ((string)(strEOYStatus));
            }
            if ((strEOYP35PartCorreleationID == null)) {
                this.Adapter.UpdateCommand.Parameters[111].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[111].Value = ((string)(strEOYP35PartCorreleationID));
            }
            if ((strEOYP35PartStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((string)(strEOYP35PartStatus));
            }
            if ((strEOYP14PartCorreleationID == null)) {
                this.Adapter.UpdateCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[113].Value = ((string)(strEOYP14PartCorreleationID));
            }
            if ((strEOYP14PartStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((string)(strEOYP14PartStatus));
            }
            if ((strEOYError == null)) {
                this.Adapter.UpdateCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[115].Value = ((string)(strEOYError));
            }
            if ((strEOYP35PartError == null)) {
                this.Adapter.UpdateCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((string)(strEOYP35PartError));
            }
            if ((strEOYP14PartError == null)) {
                this.Adapter.UpdateCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((string)(strEOYP14PartError));
            }
            this.Adapter.UpdateCommand.Parameters[118].Value = ((bool)(blnYTDIRRem));
            if ((strUserDefinedLabel1 == null)) {
                this.Adapter.UpdateCommand.Parameters[119].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((string)(strUserDefinedLabel1));
            }
            if ((strUserDefinedLabel2 == null)) {
                this.Adapter.UpdateCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[120].Value = ((string)(strUserDefinedLabel2));
            }
            if ((strUserDefinedLabel3 == null)) {
                this.Adapter.UpdateCommand.Parameters[121].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((string)(strUserDefinedLabel3));
            }
            if ((strUserDefinedLabel4 == null)) {
                this.Adapter.UpdateCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[122].Value = ((string)(strUserDefinedLabel4));
            }
            if ((strUserDefinedLabel5 == null)) {
                this.Adapter.UpdateCommand.Parameters[123].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((string)(strUserDefinedLabel5));
            }
            if ((lngFKCompanyExtension.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[124].Value = ((int)(lngFKCompanyExtension.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[125].Value = ((bool)(blnWindowedOHPZ1));
            if ((strLogoLocation == null)) {
                this.Adapter.UpdateCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((string)(strLogoLocation));
            }
            if ((imgLogo == null)) {
                this.Adapter.UpdateCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((byte[])(imgLogo));
            }
            if ((strCoRegNo == null)) {
                this.Adapter.UpdateCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[128].Value = ((string)(strCoRegNo));
            }
            if ((strVATNo == null)) {
                this.Adapter.UpdateCommand.Parameters[129].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((string)(strVATNo));
            }
            if ((strAccountNo == null)) {
                this.Adapter.UpdateCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[130].Value = ((string)(strAccountNo));
            }
            this.Adapter.UpdateCommand.Parameters[131].Value = ((bool)(blnPrePrintedStationary));
            this.Adapter.UpdateCommand.Parameters[132].Value = ((bool)(blnNonDisclosure));
            if ((lngNextInvoiceNo.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((int)(lngNextInvoiceNo.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[133].Value = global::System.DBNull.Value;
            }
            if ((strPaymentTerms == null)) {
                this.Adapter.UpdateCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[134].Value = ((string)(strPaymentTerms));
            }
            if ((strInvoiceSchedule == null)) {
                this.Adapter.UpdateCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[135].Value = ((string)(strInvoiceSchedule));
            }
            if ((strInvoiceTemplate == null)) {
                this.Adapter.UpdateCommand.Parameters[136].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[136].Value = ((string)(strInvoiceTemplate));
            }
            if ((lngInvoiceLines.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[137].Value = ((int)(lngInvoiceLines.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            if ((strInvCellEmployeeNo == null)) {
                this.Adapter.UpdateCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[138].Value = ((string)(strInvCellEmployeeNo));
            }
            if ((strInvCellEmployeeName == null)) {
                this.Adapter.UpdateCommand.Parameters[139].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[139].Value = ((string)(strInvCellEmployeeName));
            }
            if ((strInvCellPosition == null)) {
                this.Adapter.UpdateCommand.Parameters[140].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[140].Value = ((string)(strInvCellPosition));
            }
            if ((strInvCellDescription == null)) {
                this.Adapter.UpdateCommand.Parameters[141].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((string)(strInvCellDescription));
            }
            if ((strInvCellRate == null)) {
                this.Adapter.UpdateCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[142].Value = ((string)(strInvCellRate));
            }
            if ((strInvCellHours == null)) {
                this.Adapter.UpdateCommand.Parameters[143].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[143].Value = ((string)(strInvCellHours));
            }
            if ((strInvCellValue == null)) {
                this.Adapter.UpdateCommand.Parameters[144].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[144].Value = ((string)(strInvCellValue));
            }
            if ((strInvCellReference == null)) {
                this.Adapter.UpdateCommand.Parameters[145].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((string)(strInvCellReference));
            }
            if ((strInvCellCoRegNo == null)) {
                this.Adapter.UpdateCommand.Parameters[146].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[146].Value = ((string)(strInvCellCoRegNo));
            }
            if ((strInvCellVATNo == null)) {
                this.Adapter.UpdateCommand.Parameters[147].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((string)(strInvCellVATNo));
            }
            if ((strInvCellInvoiceNo == null)) {
                this.Adapter.UpdateCommand.Parameters[148].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[148].Value = ((string)(strInvCellInvoiceNo));
            }
            if ((strInvCellInvoiceDate == null)) {
                this.Adapter.UpdateCommand.Parameters[149].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[149].Value = ((string)(strInvCellInvoiceDate));
            }
            if ((strInvCellPONumber == null)) {
                this.Adapter.UpdateCommand.Parameters[150].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[150].Value = ((string)(strInvCellPONumber));
            }
            if ((strInvCellAccountNo == null)) {
                this.Adapter.UpdateCommand.Parameters[151].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((string)(strInvCellAccountNo));
            }
            if ((strInvCellPaymentTerms == null)) {
                this.Adapter.UpdateCommand.Parameters[152].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((string)(strInvCellPaymentTerms));
            }
            if ((strInvCellLogo == null)) {
                this.Adapter.UpdateCommand.Parameters[153].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[153].Value = ((string)(strInvCellLogo));
            }
            if ((strInvCellTotalNet == null)) {
                this.Adapter.UpdateCommand.Parameters[154].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[154].Value = ((string)(strInvCellTotalNet));
            }
            if ((strInvCellTotalVAT == null)) {
                this.Adapter.UpdateCommand.Parameters[155].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((string)(strInvCellTotalVAT));
            }
            if ((strInvCellInvoiceTotal == null)) {
                this.Adapter.UpdateCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((string)(strInvCellInvoiceTotal));
            }
            if ((lngInvoiceDetailStartRow.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[157].Value = ((int)(lngInvoiceDetailStartRow.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[157].Value = global::System.DBNull.Value;
            }
            if ((strInvCellInvoiceHeading == null)) {
                this.Adapter.UpdateCommand.Parameters[158].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((string)(strInvCellInvoiceHeading));
            }
            if ((strInvoiceFolder == null)) {
                this.Adapter.UpdateCommand.Parameters[159].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[159].Value = ((string)(strInvoiceFolder));
            }
            if ((strInvCellCustomerAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[160].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((string)(strInvCellCustomerAddress));
            }
            this.Adapter.UpdateCommand.Parameters[161].Value = ((bool)(blnSuppressTreeView));
            if ((strSubmissionSerialNo == null)) {
                this.Adapter.UpdateCommand.Parameters[162].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[162].Value = ((string)(strSubmissionSerialNo));
            }
            if ((lngCompanyBacsNo.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((int)(lngCompanyBacsNo.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[163].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[164].Value = ((bool)(blnShowERNI));
            this.Adapter.UpdateCommand.Parameters[165].Value = ((bool)(blnAllowHolAccRelease));
            if ((strTemplateRef == null)) {
                this.Adapter.UpdateCommand.Parameters[166].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[166].Value = ((string)(strTemplateRef));
            }
            if ((lngGALRALIACompanyDatabaseID.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((int)(lngGALRALIACompanyDatabaseID.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[167].Value = global::System.DBNull.Value;
            }
            if ((lngBasicPayAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[168].Value = ((int)(lngBasicPayAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[168].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[169].Value = ((bool)(blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[170].Value = ((int)(lngBacsPaymentType));
            this.Adapter.UpdateCommand.Parameters[171].Value = ((bool)(blnExcludeOnHold));
            this.Adapter.UpdateCommand.Parameters[172].Value = ((bool)(blnShowErsNIEarnOnCalcAudit));
            this.Adapter.UpdateCommand.Parameters[173].Value = ((bool)(blnPrintBoxesOnMasterMailer));
            this.Adapter.UpdateCommand.Parameters[174].Value = ((bool)(blnBankOfAmericaFormat));
            if ((strCMECReference == null)) {
                this.Adapter.UpdateCommand.Parameters[175].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[175].Value = ((string)(strCMECReference));
            }
            this.Adapter.UpdateCommand.Parameters[176].Value = ((bool)(blnDEOFormat));
            this.Adapter.UpdateCommand.Parameters[177].Value = ((bool)(blnEncryptemail));
            this.Adapter.UpdateCommand.Parameters[178].Value = ((bool)(blnSuppressAddressOPHZ));
            if ((strAPACSBACSNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[179].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[179].Value = ((string)(strAPACSBACSNumber));
            }
            if ((strAutoReportsFolder == null)) {
                this.Adapter.UpdateCommand.Parameters[180].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[180].Value = ((string)(strAutoReportsFolder));
            }
            this.Adapter.UpdateCommand.Parameters[181].Value = ((bool)(blnEmailPayslipToEmp));
            if ((strPayFreqMigrated == null)) {
                this.Adapter.UpdateCommand.Parameters[182].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[182].Value = ((string)(strPayFreqMigrated));
            }
            if ((blnSalaried.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[183].Value = ((bool)(blnSalaried.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[183].Value = global::System.DBNull.Value;
            }
            if ((lngTargetPK.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[184].Value = ((int)(lngTargetPK.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[184].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[185].Value = ((bool)(blnRTIEnabled));
            this.Adapter.UpdateCommand.Parameters[186].Value = ((bool)(blnBACSTELIP));
            this.Adapter.UpdateCommand.Parameters[187].Value = ((int)(lngFKRTILog));
            this.Adapter.UpdateCommand.Parameters[188].Value = ((bool)(blnRTIOnboarded));
            this.Adapter.UpdateCommand.Parameters[189].Value = ((bool)(blnFinalSubmissionSubmitted));
            this.Adapter.UpdateCommand.Parameters[190].Value = ((bool)(blnIrregularPayment));
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[191].Value = ((string)(strNormalHoursWorked));
            }
            this.Adapter.UpdateCommand.Parameters[192].Value = ((bool)(blnHolidayHours));
            this.Adapter.UpdateCommand.Parameters[193].Value = ((double)(dblHolsAllowance));
            this.Adapter.UpdateCommand.Parameters[194].Value = ((int)(lngFKLUPaymentMethod));
            this.Adapter.UpdateCommand.Parameters[195].Value = ((double)(dblPayRate));
            this.Adapter.UpdateCommand.Parameters[196].Value = ((double)(dblStdHours));
            this.Adapter.UpdateCommand.Parameters[197].Value = ((int)(lngFKLUPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[198].Value = ((int)(lngFKLUNICode));
            this.Adapter.UpdateCommand.Parameters[199].Value = ((int)(lngFKPensionFund));
            if ((strFaxNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[200].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[200].Value = ((string)(strFaxNumber));
            }
            if ((strWebsite == null)) {
                this.Adapter.UpdateCommand.Parameters[201].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[201].Value = ((string)(strWebsite));
            }
            this.Adapter.UpdateCommand.Parameters[202].Value = ((bool)(blnHMRCPaymentQuarterly));
            if ((strWorkTimes == null)) {
                this.Adapter.UpdateCommand.Parameters[203].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[203].Value = ((string)(strWorkTimes));
            }
            if ((strQuarterlyRptText == null)) {
                this.Adapter.UpdateCommand.Parameters[204].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[204].Value = ((string)(strQuarterlyRptText));
            }
            if ((strQuartRptModified == null)) {
                this.Adapter.UpdateCommand.Parameters[205].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[205].Value = ((string)(strQuartRptModified));
            }
            if ((strSignature == null)) {
                this.Adapter.UpdateCommand.Parameters[206].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[206].Value = ((string)(strSignature));
            }
            this.Adapter.UpdateCommand.Parameters[207].Value = ((bool)(blnPayDirect));
            if ((dblTotalDue.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[208].Value = ((double)(dblTotalDue.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[208].Value = global::System.DBNull.Value;
            }
            if ((dblEOYTotalSSPRecovery.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[209].Value = ((double)(dblEOYTotalSSPRecovery.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[209].Value = global::System.DBNull.Value;
            }
            if ((strFooter == null)) {
                this.Adapter.UpdateCommand.Parameters[210].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[210].Value = ((string)(strFooter));
            }
            this.Adapter.UpdateCommand.Parameters[211].Value = ((int)(lngFKContactBureau));
            this.Adapter.UpdateCommand.Parameters[212].Value = ((bool)(blnTotalLinesOnUmbrella));
            this.Adapter.UpdateCommand.Parameters[213].Value = ((System.DateTime)(dtmDutyStart));
            this.Adapter.UpdateCommand.Parameters[214].Value = ((System.DateTime)(dtmDBPasingEnd));
            this.Adapter.UpdateCommand.Parameters[215].Value = ((int)(lngWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[216].Value = ((int)(lngTwoWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[217].Value = ((int)(lngFourWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[218].Value = ((int)(lngMonthlyPostponement));
            if ((lngEASNumberOfParts.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[219].Value = ((int)(lngEASNumberOfParts.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[219].Value = global::System.DBNull.Value;
            }
            if ((strEASUniquePartID == null)) {
                this.Adapter.UpdateCommand.Parameters[220].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[220].Value = ((string)(strEASUniquePartID));
            }
            this.Adapter.UpdateCommand.Parameters[221].Value = ((System.DateTime)(dtmEPSInactivityDate));
            this.Adapter.UpdateCommand.Parameters[222].Value = ((int)(lngAnnualTaxMonth));
            this.Adapter.UpdateCommand.Parameters[223].Value = ((int)(lngHMRCPayment));
            this.Adapter.UpdateCommand.Parameters[224].Value = ((bool)(blnSplitPAYEScheme));
            this.Adapter.UpdateCommand.Parameters[225].Value = ((bool)(blnOnePageCalcAuditReport));
            this.Adapter.UpdateCommand.Parameters[226].Value = ((bool)(blnForiegnTaxDeduction));
            this.Adapter.UpdateCommand.Parameters[227].Value = ((int)(lngFKAdditionDeductionForiegnTax));
            this.Adapter.UpdateCommand.Parameters[228].Value = ((bool)(blnAllowTalmevikToAssessWorkers));
            this.Adapter.UpdateCommand.Parameters[229].Value = ((int)(lngFKAEPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[230].Value = ((System.DateTime)(dtmThreeYearAnniversary));
            this.Adapter.UpdateCommand.Parameters[231].Value = ((bool)(blnStagingAssesmentRun));
            this.Adapter.UpdateCommand.Parameters[232].Value = ((int)(lngEmploymentAllowance));
            if ((strCOTAXUTR == null)) {
                throw new global::System.ArgumentNullException("strCOTAXUTR");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[233].Value = ((string)(strCOTAXUTR));
            }
            if ((strSAUTR == null)) {
                throw new global::System.ArgumentNullException("strSAUTR");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[234].Value = ((string)(strSAUTR));
            }
            this.Adapter.UpdateCommand.Parameters[235].Value = ((int)(lngFKBankAccountHMRC));
            this.Adapter.UpdateCommand.Parameters[236].Value = ((bool)(blnUseBankForHMRCREpayments));
            this.Adapter.UpdateCommand.Parameters[237].Value = ((bool)(blnBankAccountDetailsSentToHMRC));
            this.Adapter.UpdateCommand.Parameters[238].Value = ((System.DateTime)(dtmEmpAllowSubmissionDate));
            this.Adapter.UpdateCommand.Parameters[239].Value = ((bool)(blnMicroEmployerTempRelaxation));
            this.Adapter.UpdateCommand.Parameters[240].Value = ((bool)(blnPostponeAssessonStaging));
            this.Adapter.UpdateCommand.Parameters[241].Value = ((bool)(blnPostponeNewEmployees));
            this.Adapter.UpdateCommand.Parameters[242].Value = ((bool)(blnEnableEJPostponement));
            this.Adapter.UpdateCommand.Parameters[243].Value = ((bool)(blnPRPalignedToTaxperiod));
            this.Adapter.UpdateCommand.Parameters[244].Value = ((bool)(blnProRataAgreement));
            this.Adapter.UpdateCommand.Parameters[245].Value = ((System.DateTime)(dtmDelayAssessmentDate));
            this.Adapter.UpdateCommand.Parameters[246].Value = ((int)(lngWeeklyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[247].Value = ((int)(lngTwoWeeklyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[248].Value = ((int)(lngFourWeeklyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[249].Value = ((int)(lngMonthlyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[250].Value = ((int)(lngPostponeAllNewEmps));
            this.Adapter.UpdateCommand.Parameters[251].Value = ((int)(lngWeeklyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[252].Value = ((int)(lngTwoWeeklyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[253].Value = ((int)(lngFourWeeklyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[254].Value = ((int)(lngMonthlyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[255].Value = ((int)(lngPostponeAllEJs));
            this.Adapter.UpdateCommand.Parameters[256].Value = ((bool)(blnDefineOwnPostponementOnStaging));
            this.Adapter.UpdateCommand.Parameters[257].Value = ((bool)(blnWholeMonthPostponementOnNewEmp));
            this.Adapter.UpdateCommand.Parameters[258].Value = ((bool)(blnWholeMonthPostponementOnEJ));
            this.Adapter.UpdateCommand.Parameters[259].Value = ((int)(lngEffectiveDateOption));
            this.Adapter.UpdateCommand.Parameters[260].Value = ((int)(lngEmailDeliveryMethodEnum));
            if ((strEmailSmtpServer == null)) {
                throw new global::System.ArgumentNullException("strEmailSmtpServer");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[261].Value = ((string)(strEmailSmtpServer));
            }
            this.Adapter.UpdateCommand.Parameters[262].Value = ((int)(lngEmailSmtpPortNo));
            if ((strEmailLoginName == null)) {
                throw new global::System.ArgumentNullException("strEmailLoginName");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[263].Value = ((string)(strEmailLoginName));
            }
            if ((strEmailLoginPassword == null)) {
                throw new global::System.ArgumentNullException("strEmailLoginPassword");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[264].Value = ((string)(strEmailLoginPassword));
            }
            if ((strEmailSenderName == null)) {
                throw new global::System.ArgumentNullException("strEmailSenderName");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[265].Value = ((string)(strEmailSenderName));
            }
            this.Adapter.UpdateCommand.Parameters[266].Value = ((double)(dblBFEmpAllowance));
            this.Adapter.UpdateCommand.Parameters[267].Value = ((int)(lngEASetAndEPSSubmittedPeriod));
            this.Adapter.UpdateCommand.Parameters[268].Value = ((bool)(blnEmailSmtpSSL));
            if ((strEmailSenderAddress == null)) {
                throw new global::System.ArgumentNullException("strEmailSenderAddress");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[269].Value = ((string)(strEmailSenderAddress));
            }
            this.Adapter.UpdateCommand.Parameters[270].Value = ((System.DateTime)(dtmLastDateOfReportedInactivity));
            if ((strEmailSubject == null)) {
                this.Adapter.UpdateCommand.Parameters[271].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[271].Value = ((string)(strEmailSubject));
            }
            if ((strEmailMessage == null)) {
                this.Adapter.UpdateCommand.Parameters[272].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[272].Value = ((string)(strEmailMessage));
            }
            this.Adapter.UpdateCommand.Parameters[273].Value = ((int)(lngenmPortalStatus));
            this.Adapter.UpdateCommand.Parameters[274].Value = ((long)(lngWPKCompany));
            this.Adapter.UpdateCommand.Parameters[275].Value = ((int)(lngenmPortalRowStatus));
            this.Adapter.UpdateCommand.Parameters[276].Value = ((int)(lngEABroughtForwardPeriod));
            this.Adapter.UpdateCommand.Parameters[277].Value = ((bool)(blnAEActionPlanCreated));
            this.Adapter.UpdateCommand.Parameters[278].Value = ((bool)(blnAECostAnalysisProduced));
            this.Adapter.UpdateCommand.Parameters[279].Value = ((bool)(blnAEEmployerDataVerified));
            this.Adapter.UpdateCommand.Parameters[280].Value = ((bool)(blnAEDeclarationOfComplianceSubmitted));
            this.Adapter.UpdateCommand.Parameters[281].Value = ((bool)(blnTalmevikToSubmitAEComms));
            this.Adapter.UpdateCommand.Parameters[282].Value = ((bool)(blnTalmevikToProduceAELetters));
            if ((strCompanyEmailSubject == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailSubject");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[283].Value = ((string)(strCompanyEmailSubject));
            }
            if ((strCompanyEmailMessage == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailMessage");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[284].Value = ((string)(strCompanyEmailMessage));
            }
            this.Adapter.UpdateCommand.Parameters[285].Value = ((bool)(blnNestRetrieveCurrentSetupDetails));
            this.Adapter.UpdateCommand.Parameters[286].Value = ((int)(lngenmMonthlyPayslipDateSetting));
            this.Adapter.UpdateCommand.Parameters[287].Value = ((int)(lngDayOfMonth));
            this.Adapter.UpdateCommand.Parameters[288].Value = ((int)(lngenmWeekInMonth));
            this.Adapter.UpdateCommand.Parameters[289].Value = ((int)(lngenmDayOfWeek));
            if ((strAutoEnrolmentNotes == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentNotes");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[290].Value = ((string)(strAutoEnrolmentNotes));
            }
            this.Adapter.UpdateCommand.Parameters[291].Value = ((System.DateTime)(dtmNextThreeYearAnniversary));
            this.Adapter.UpdateCommand.Parameters[292].Value = ((int)(lngFKLUInvoiceFrequency));
            this.Adapter.UpdateCommand.Parameters[293].Value = ((int)(lngenmInvoiceMethod));
            this.Adapter.UpdateCommand.Parameters[294].Value = ((int)(lngInvoiceDueDays));
            this.Adapter.UpdateCommand.Parameters[295].Value = ((int)(lngenmAutoChaseLevel));
            this.Adapter.UpdateCommand.Parameters[296].Value = ((bool)(blnVATApplicable));
            this.Adapter.UpdateCommand.Parameters[297].Value = ((bool)(blnEnableInvoicing));
            if ((strInvoicePrefix == null)) {
                throw new global::System.ArgumentNullException("strInvoicePrefix");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[298].Value = ((string)(strInvoicePrefix));
            }
            if ((strInvoiceSuffix == null)) {
                throw new global::System.ArgumentNullException("strInvoiceSuffix");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[299].Value = ((string)(strInvoiceSuffix));
            }
            this.Adapter.UpdateCommand.Parameters[300].Value = ((int)(lngInvoiceNumberSeed));
            this.Adapter.UpdateCommand.Parameters[301].Value = ((int)(lngenmPayPeriodPRPType));
            if ((strAutoEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentLetter");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[302].Value = ((string)(strAutoEnrolmentLetter));
            }
            if ((strAutoEnrolmentInsert == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentInsert");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[303].Value = ((string)(strAutoEnrolmentInsert));
            }
            if ((strNonEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strNonEnrolmentLetter");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[304].Value = ((string)(strNonEnrolmentLetter));
            }
            if ((strPostponementLetter == null)) {
                throw new global::System.ArgumentNullException("strPostponementLetter");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[305].Value = ((string)(strPostponementLetter));
            }
            this.Adapter.UpdateCommand.Parameters[306].Value = ((System.DateTime)(dtmLastSyncedWithPensionProvider));
            this.Adapter.UpdateCommand.Parameters[307].Value = ((System.DateTime)(dtmReEnrolmentDate));
            if ((strCompaniesHouseNumber == null)) {
                throw new global::System.ArgumentNullException("strCompaniesHouseNumber");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[308].Value = ((string)(strCompaniesHouseNumber));
            }
            if ((strMiraRexLetterCode == null)) {
                throw new global::System.ArgumentNullException("strMiraRexLetterCode");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[309].Value = ((string)(strMiraRexLetterCode));
            }
            this.Adapter.UpdateCommand.Parameters[310].Value = ((bool)(blnCompanyAutoEnrolmentSettingsSelected));
            this.Adapter.UpdateCommand.Parameters[311].Value = ((bool)(blnQualifyingEarningsConfigured));
            this.Adapter.UpdateCommand.Parameters[312].Value = ((int)(lngenmNetToGrossPensionOperation));
            if ((strAccountingReference == null)) {
                throw new global::System.ArgumentNullException("strAccountingReference");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[313].Value = ((string)(strAccountingReference));
            }
            this.Adapter.UpdateCommand.Parameters[314].Value = ((int)(lngenmBillingModel));
            this.Adapter.UpdateCommand.Parameters[315].Value = ((long)(lngWFKPortalRegistration));
            this.Adapter.UpdateCommand.Parameters[316].Value = ((int)(lngenmApprenticeLevyClaimStatus));
            this.Adapter.UpdateCommand.Parameters[317].Value = ((double)(dblApprenticeLevyAllowance));
            this.Adapter.UpdateCommand.Parameters[318].Value = ((double)(dblBFApprenticeLevyPaid));
            this.Adapter.UpdateCommand.Parameters[319].Value = ((int)(lngApprenticeLevyBFPeriod));
            this.Adapter.UpdateCommand.Parameters[320].Value = ((bool)(blnAERedeclarationOfComplianceSubmitted));
            this.Adapter.UpdateCommand.Parameters[321].Value = ((double)(dblInvoiceDiscountAmount));
            this.Adapter.UpdateCommand.Parameters[322].Value = ((bool)(blnBasicPlusHolidayInUmbrellaEarnings));
            this.Adapter.UpdateCommand.Parameters[323].Value = ((double)(dblApprenticeLevyOverride));
            this.Adapter.UpdateCommand.Parameters[324].Value = ((double)(dblApprenticeLevyAllowanceOverride));
            this.Adapter.UpdateCommand.Parameters[325].Value = ((int)(lngenmInvoiceDateOption));
            if ((strBACSReference == null)) {
                throw new global::System.ArgumentNullException("strBACSReference");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[326].Value = ((string)(strBACSReference));
            }
            this.Adapter.UpdateCommand.Parameters[327].Value = ((int)(lngenmPortalSynchronisation));
            this.Adapter.UpdateCommand.Parameters[328].Value = ((int)(lngenmEmployeePortalAccess));
            this.Adapter.UpdateCommand.Parameters[329].Value = ((int)(lngenmEmployeePayslipReleaseTiming));
            this.Adapter.UpdateCommand.Parameters[330].Value = ((int)(lngenmEmployeeP60ReleaseTiming));
            this.Adapter.UpdateCommand.Parameters[331].Value = ((int)(lngenmEmployeeP45ReleaseTiming));
            this.Adapter.UpdateCommand.Parameters[332].Value = ((int)(lngenmPayslipType));
            this.Adapter.UpdateCommand.Parameters[333].Value = ((int)(lngenmCompanyPortalAccess));
            this.Adapter.UpdateCommand.Parameters[334].Value = ((int)(lngenmAllowCompanyToSetRemittancePaid));
            this.Adapter.UpdateCommand.Parameters[335].Value = ((int)(Original_lngPKCompany));
            this.Adapter.UpdateCommand.Parameters[336].Value = ((int)(Original_lngFKBankAccount));
            this.Adapter.UpdateCommand.Parameters[337].Value = ((int)(Original_lngFKLUPayFrequency));
            this.Adapter.UpdateCommand.Parameters[338].Value = ((int)(Original_lngFKLUBACSFileFormat));
            if ((Original_lngFKContact.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[339].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[340].Value = ((int)(Original_lngFKContact.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[339].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[340].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKPayslipReport.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[341].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[342].Value = ((int)(Original_lngFKPayslipReport.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[341].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[342].Value = global::System.DBNull.Value;
            }
            if ((Original_strGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[343].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[344].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[343].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[344].Value = ((string)(Original_strGLCode));
            }
            this.Adapter.UpdateCommand.Parameters[345].Value = ((int)(Original_lngGLCodeCompanyLength));
            this.Adapter.UpdateCommand.Parameters[346].Value = ((int)(Original_lngGLCodeDivisionLength));
            this.Adapter.UpdateCommand.Parameters[347].Value = ((int)(Original_lngGLCodeDepartmentLength));
            this.Adapter.UpdateCommand.Parameters[348].Value = ((int)(Original_lngGLCodeLocationLength));
            this.Adapter.UpdateCommand.Parameters[349].Value = ((int)(Original_lngGLCodeEventLength));
            this.Adapter.UpdateCommand.Parameters[350].Value = ((int)(Original_lngGLCodeCompanyPosition));
            this.Adapter.UpdateCommand.Parameters[351].Value = ((int)(Original_lngGLCodeDivisionPosition));
            this.Adapter.UpdateCommand.Parameters[352].Value = ((int)(Original_lngGLCodeDepartmentPosition));
            this.Adapter.UpdateCommand.Parameters[353].Value = ((int)(Original_lngGLCodeLocationPosition));
            this.Adapter.UpdateCommand.Parameters[354].Value = ((int)(Original_lngGLCodeEventPosition));
            if ((Original_strVPCompanyRef == null)) {
                this.Adapter.UpdateCommand.Parameters[355].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[356].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[355].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[356].Value = ((string)(Original_strVPCompanyRef));
            }
            if ((Original_strCompanyName == null)) {
                this.Adapter.UpdateCommand.Parameters[357].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[358].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[357].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[358].Value = ((string)(Original_strCompanyName));
            }
            if ((Original_strAddress1 == null)) {
                this.Adapter.UpdateCommand.Parameters[359].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[360].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[359].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[360].Value = ((string)(Original_strAddress1));
            }
            if ((Original_strAddress2 == null)) {
                this.Adapter.UpdateCommand.Parameters[361].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[362].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[361].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[362].Value = ((string)(Original_strAddress2));
            }
            if ((Original_strAddress3 == null)) {
                this.Adapter.UpdateCommand.Parameters[363].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[364].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[363].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[364].Value = ((string)(Original_strAddress3));
            }
            if ((Original_strAddress4 == null)) {
                this.Adapter.UpdateCommand.Parameters[365].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[366].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[365].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[366].Value = ((string)(Original_strAddress4));
            }
            if ((Original_strPostcode == null)) {
                this.Adapter.UpdateCommand.Parameters[367].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[368].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[367].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[368].Value = ((string)(Original_strPostcode));
            }
            if ((Original_strCountry == null)) {
                this.Adapter.UpdateCommand.Parameters[369].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[370].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[369].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[370].Value = ((string)(Original_strCountry));
            }
            if ((Original_strPhoneNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[371].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[372].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[371].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[372].Value = ((string)(Original_strPhoneNumber));
            }
            if ((Original_strTaxRef == null)) {
                this.Adapter.UpdateCommand.Parameters[373].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[374].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[373].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[374].Value = ((string)(Original_strTaxRef));
            }
            if ((Original_strAutoPayRef == null)) {
                this.Adapter.UpdateCommand.Parameters[375].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[376].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[375].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[376].Value = ((string)(Original_strAutoPayRef));
            }
            if ((Original_strAutoPayAcNo == null)) {
                this.Adapter.UpdateCommand.Parameters[377].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[378].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[377].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[378].Value = ((string)(Original_strAutoPayAcNo));
            }
            if ((Original_strAutoPayCustomerNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[379].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[380].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[379].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[380].Value = ((string)(Original_strAutoPayCustomerNumber));
            }
            this.Adapter.UpdateCommand.Parameters[381].Value = ((bool)(Original_blnDepartment));
            this.Adapter.UpdateCommand.Parameters[382].Value = ((bool)(Original_blnDivision));
            this.Adapter.UpdateCommand.Parameters[383].Value = ((bool)(Original_blnLocation));
            if ((Original_lngViewByDepartment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[384].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[385].Value = ((int)(Original_lngViewByDepartment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[384].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[385].Value = global::System.DBNull.Value;
            }
            if ((Original_lngViewByDivision.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[386].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[387].Value = ((int)(Original_lngViewByDivision.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[386].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[387].Value = global::System.DBNull.Value;
            }
            if ((Original_lngViewByLocation.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[388].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[389].Value = ((int)(Original_lngViewByLocation.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[388].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[389].Value = global::System.DBNull.Value;
            }
            if ((Original_lngNICMethod.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[390].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[391].Value = ((int)(Original_lngNICMethod.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[390].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[391].Value = global::System.DBNull.Value;
            }
            if ((Original_lngCalculationType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[392].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[393].Value = ((int)(Original_lngCalculationType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[392].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[393].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[394].Value = ((bool)(Original_blnSERelief));
            this.Adapter.UpdateCommand.Parameters[395].Value = ((bool)(Original_blnForenamesOnPayslip));
            this.Adapter.UpdateCommand.Parameters[396].Value = ((bool)(Original_blnDisplayForenames));
            this.Adapter.UpdateCommand.Parameters[397].Value = ((bool)(Original_blnShowPayMethod));
            this.Adapter.UpdateCommand.Parameters[398].Value = ((bool)(Original_blnPrintZeroNetPay));
            if ((Original_strEOYPermit == null)) {
                this.Adapter.UpdateCommand.Parameters[399].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[400].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[399].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[400].Value = ((string)(Original_strEOYPermit));
            }
            if ((Original_dblRounding.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[401].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[402].Value = ((double)(Original_dblRounding.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[401].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[402].Value = global::System.DBNull.Value;
            }
            if ((Original_lngStaffNoLength.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[403].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[404].Value = ((int)(Original_lngStaffNoLength.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[403].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[404].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[405].Value = ((bool)(Original_blnPayPeriodsAccepted));
            this.Adapter.UpdateCommand.Parameters[406].Value = ((bool)(Original_blnClosed));
            this.Adapter.UpdateCommand.Parameters[407].Value = ((bool)(Original_blnLocked));
            this.Adapter.UpdateCommand.Parameters[408].Value = ((bool)(Original_blnTaxCodesUplifted));
            this.Adapter.UpdateCommand.Parameters[409].Value = ((bool)(Original_blnPrintSecurityPayslipBoxes));
            this.Adapter.UpdateCommand.Parameters[410].Value = ((bool)(Original_blnSortByStaffNumber));
            this.Adapter.UpdateCommand.Parameters[411].Value = ((bool)(Original_blnSortByStaffName));
            this.Adapter.UpdateCommand.Parameters[412].Value = ((bool)(Original_blnSortByCurrentTaxPeriod));
            this.Adapter.UpdateCommand.Parameters[413].Value = ((bool)(Original_blnIncludeLeavers));
            this.Adapter.UpdateCommand.Parameters[414].Value = ((bool)(Original_blnAlwaysExpandDisplayTree));
            if ((Original_lngMigrationToNextTaxYear.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[415].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[416].Value = ((int)(Original_lngMigrationToNextTaxYear.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[415].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[416].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[417].Value = ((bool)(Original_blnSinglePayslipPerPage));
            this.Adapter.UpdateCommand.Parameters[418].Value = ((bool)(Original_blnShowBACSHeader));
            if ((Original_lngSchemeType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[419].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[420].Value = ((int)(Original_lngSchemeType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[419].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[420].Value = global::System.DBNull.Value;
            }
            if ((Original_strECON == null)) {
                this.Adapter.UpdateCommand.Parameters[421].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[422].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[421].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[422].Value = ((string)(Original_strECON));
            }
            if ((Original_strECONSuffix == null)) {
                this.Adapter.UpdateCommand.Parameters[423].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[424].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[423].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[424].Value = ((string)(Original_strECONSuffix));
            }
            if ((Original_lngECONSchemeType.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[425].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[426].Value = ((int)(Original_lngECONSchemeType.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[425].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[426].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmLockedDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[427].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[428].Value = ((System.DateTime)(Original_dtmLockedDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[427].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[428].Value = global::System.DBNull.Value;
            }
            if ((Original_strLockedBy == null)) {
                this.Adapter.UpdateCommand.Parameters[429].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[430].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[429].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[430].Value = ((string)(Original_strLockedBy));
            }
            if ((Original_dtmCreationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[431].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[432].Value = ((System.DateTime)(Original_dtmCreationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[431].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[432].Value = global::System.DBNull.Value;
            }
            if ((Original_dtmModificationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[433].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[434].Value = ((System.DateTime)(Original_dtmModificationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[433].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[434].Value = global::System.DBNull.Value;
            }
            if ((Original_strBACSDefaultPath == null)) {
                this.Adapter.UpdateCommand.Parameters[435].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[436].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[435].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[436].Value = ((string)(Original_strBACSDefaultPath));
            }
            this.Adapter.UpdateCommand.Parameters[437].Value = ((bool)(Original_blnShowHolidayPay));
            this.Adapter.UpdateCommand.Parameters[438].Value = ((bool)(Original_blnShowEmployersPension));
            this.Adapter.UpdateCommand.Parameters[439].Value = ((bool)(Original_blnPrintSalutation));
            this.Adapter.UpdateCommand.Parameters[440].Value = ((bool)(Original_blnSuppressTitles));
            this.Adapter.UpdateCommand.Parameters[441].Value = ((bool)(Original_blnShowAddressOnPayrollLabels));
            this.Adapter.UpdateCommand.Parameters[442].Value = ((bool)(Original_blnPayifNoHours));
            if ((Original_dblHolidayGPPer.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[443].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[444].Value = ((double)(Original_dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[443].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[444].Value = global::System.DBNull.Value;
            }
            if ((Original_dblGrossPayLimit.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[445].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[446].Value = ((double)(Original_dblGrossPayLimit.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[445].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[446].Value = global::System.DBNull.Value;
            }
            if ((Original_lngTreeViewDisplayOrder.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[447].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[448].Value = ((int)(Original_lngTreeViewDisplayOrder.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[447].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[448].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[449].Value = ((bool)(Original_blnShowHolidayCredits));
            if ((Original_strRemittersNarrative == null)) {
                this.Adapter.UpdateCommand.Parameters[450].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[451].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[450].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[451].Value = ((string)(Original_strRemittersNarrative));
            }
            if ((Original_strBeneficiaryNarrative == null)) {
                this.Adapter.UpdateCommand.Parameters[452].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[453].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[452].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[453].Value = ((string)(Original_strBeneficiaryNarrative));
            }
            this.Adapter.UpdateCommand.Parameters[454].Value = ((bool)(Original_blnPageThrowSections));
            this.Adapter.UpdateCommand.Parameters[455].Value = ((bool)(Original_blnSupressSupercededP11));
            this.Adapter.UpdateCommand.Parameters[456].Value = ((bool)(Original_blnParallelRun));
            this.Adapter.UpdateCommand.Parameters[457].Value = ((bool)(Original_blnBacsReportIncOpenedEmp));
            if ((Original_dtmGoLiveDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[458].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[459].Value = ((System.DateTime)(Original_dtmGoLiveDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[458].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[459].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[460].Value = ((int)(Original_lngFKTaxDistrict));
            if ((Original_strCompanyGLCode == null)) {
                this.Adapter.UpdateCommand.Parameters[461].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[462].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[461].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[462].Value = ((string)(Original_strCompanyGLCode));
            }
            this.Adapter.UpdateCommand.Parameters[463].Value = ((bool)(Original_blnDisableHolCreditWarning));
            this.Adapter.UpdateCommand.Parameters[464].Value = ((bool)(Original_blnCalcAuditNINetRebate));
            this.Adapter.UpdateCommand.Parameters[465].Value = ((bool)(Original_blnSuppressTitleShading));
            this.Adapter.UpdateCommand.Parameters[466].Value = ((bool)(Original_blnHolCreditsIncStatPayments));
            if ((Original_strSenderId == null)) {
                this.Adapter.UpdateCommand.Parameters[467].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[468].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[467].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[468].Value = ((string)(Original_strSenderId));
            }
            if ((Original_strAuthenicationValue == null)) {
                this.Adapter.UpdateCommand.Parameters[469].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[470].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[469].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[470].Value = ((string)(Original_strAuthenicationValue));
            }
            if ((Original_strP14UniqueID == null)) {
                this.Adapter.UpdateCommand.Parameters[471].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[472].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[471].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[472].Value = ((string)(Original_strP14UniqueID));
            }
            this.Adapter.UpdateCommand.Parameters[473].Value = ((bool)(Original_blnEOYAccepted));
            if ((Original_strClientNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[474].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[475].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[474].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[475].Value = ((string)(Original_strClientNumber));
            }
            if ((Original_lngCompanyIndex.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[476].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[477].Value = ((int)(Original_lngCompanyIndex.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[476].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[477].Value = global::System.DBNull.Value;
            }
            if ((Original_lngAverageHoursPeriod.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[478].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[479].Value = ((int)(Original_lngAverageHoursPeriod.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[478].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[479].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFontSize.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[480].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[481].Value = ((int)(Original_lngFontSize.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[480].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[481].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[482].Value = ((bool)(Original_blnShowEeCostIRRem));
            this.Adapter.UpdateCommand.Parameters[483].Value = ((bool)(Original_blnEmployeePayAdvice));
            this.Adapter.UpdateCommand.Parameters[484].Value = ((int)(Original_lngFKSection));
            if ((Original_strEmailAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[485].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[486].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[485].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[486].Value = ((string)(Original_strEmailAddress));
            }
            if ((Original_strAccountOfficeRef == null)) {
                this.Adapter.UpdateCommand.Parameters[487].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[488].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[487].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[488].Value = ((string)(Original_strAccountOfficeRef));
            }
            if ((Original_strAccountOffice == null)) {
                this.Adapter.UpdateCommand.Parameters[489].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[490].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[489].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[490].Value = ((string)(Original_strAccountOffice));
            }
            if ((Original_strEmailPassword == null)) {
                this.Adapter.UpdateCommand.Parameters[491].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[492].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[491].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[492].Value = ((string)(Original_strEmailPassword));
            }
            if ((Original_dtmCessationDate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[493].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[494].Value = ((System.DateTime)(Original_dtmCessationDate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[493].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[494].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[495].Value = ((bool)(Original_blnFBI2Registered));
            this.Adapter.UpdateCommand.Parameters[496].Value = ((bool)(Original_blnCHAPSAdviceIndicator));
            if ((Original_strCHAPSPaymentNarrative == null)) {
                this.Adapter.UpdateCommand.Parameters[497].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[498].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[497].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[498].Value = ((string)(Original_strCHAPSPaymentNarrative));
            }
            if ((Original_strEOYCorreleationID == null)) {
                this.Adapter.UpdateCommand.Parameters[499].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[500].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[499].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[500].Value = ((string)(Original_strEOYCorreleationID));
            }
            if ((Original_strEOYStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[501].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[502].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[501].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[502].Value = ((string)(Original_strEOYStatus));
            }
            if ((Original_strEOYP35PartCorreleationID == null)) {
                this.Adapter.UpdateCommand.Parameters[503].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[504].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[503].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[504].Value = ((string)(Original_strEOYP35PartCorreleationID));
            }
            if ((Original_strEOYP35PartStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[505].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[506].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[505].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[506].Value = ((string)(Original_strEOYP35PartStatus));
            }
            if ((Original_strEOYP14PartCorreleationID == null)) {
                this.Adapter.UpdateCommand.Parameters[507].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[508].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[507].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[508].Value = ((string)(Original_strEOYP14PartCorreleationID));
            }
            if ((Original_strEOYP14PartStatus == null)) {
                this.Adapter.UpdateCommand.Parameters[509].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[510].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[509].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[510].Value = ((string)(Original_strEOYP14PartStatus));
            }
            if ((Original_strEOYError == null)) {
                this.Adapter.UpdateCommand.Parameters[511].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[512].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[511].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[512].Value = ((string)(Original_strEOYError));
            }
            if ((Original_strEOYP35PartError == null)) {
                this.Adapter.UpdateCommand.Parameters[513].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[514].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[513].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[514].Value = ((string)(Original_strEOYP35PartError));
            }
            if ((Original_strEOYP14PartError == null)) {
                this.Adapter.UpdateCommand.Parameters[515].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[516].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[515].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[516].Value = ((string)(Original_strEOYP14PartError));
            }
            this.Adapter.UpdateCommand.Parameters[517].Value = ((bool)(Original_blnYTDIRRem));
            if ((Original_strUserDefinedLabel1 == null)) {
                this.Adapter.UpdateCommand.Parameters[518].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[519].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[518].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[519].Value = ((string)(Original_strUserDefinedLabel1));
            }
            if ((Original_strUserDefinedLabel2 == null)) {
                this.Adapter.UpdateCommand.Parameters[520].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[521].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[520].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[521].Value = ((string)(Original_strUserDefinedLabel2));
            }
            if ((Original_strUserDefinedLabel3 == null)) {
                this.Adapter.UpdateCommand.Parameters[522].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[523].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[522].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[523].Value = ((string)(Original_strUserDefinedLabel3));
            }
            if ((Original_strUserDefinedLabel4 == null)) {
                this.Adapter.UpdateCommand.Parameters[524].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[525].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[524].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[525].Value = ((string)(Original_strUserDefinedLabel4));
            }
            if ((Original_strUserDefinedLabel5 == null)) {
                this.Adapter.UpdateCommand.Parameters[526].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[527].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[526].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[527].Value = ((string)(Original_strUserDefinedLabel5));
            }
            if ((Original_lngFKCompanyExtension.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[528].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[529].Value = ((int)(Original_lngFKCompanyExtension.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[528].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[529].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[530].Value = ((bool)(Original_blnWindowedOHPZ1));
            if ((Original_strLogoLocation == null)) {
                this.Adapter.UpdateCommand.Parameters[531].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[532].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[531].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[532].Value = ((string)(Original_strLogoLocation));
            }
            if ((Original_strCoRegNo == null)) {
                this.Adapter.UpdateCommand.Parameters[533].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[534].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[533].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[534].Value = ((string)(Original_strCoRegNo));
            }
            if ((Original_strVATNo == null)) {
                this.Adapter.UpdateCommand.Parameters[535].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[536].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[535].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[536].Value = ((string)(Original_strVATNo));
            }
            if ((Original_strAccountNo == null)) {
                this.Adapter.UpdateCommand.Parameters[537].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[538].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[537].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[538].Value = ((string)(Original_strAccountNo));
            }
            this.Adapter.UpdateCommand.Parameters[539].Value = ((bool)(Original_blnPrePrintedStationary));
            this.Adapter.UpdateCommand.Parameters[540].Value = ((bool)(Original_blnNonDisclosure));
            if ((Original_lngNextInvoiceNo.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[541].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[542].Value = ((int)(Original_lngNextInvoiceNo.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[541].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[542].Value = global::System.DBNull.Value;
            }
            if ((Original_strPaymentTerms == null)) {
                this.Adapter.UpdateCommand.Parameters[543].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[544].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[543].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[544].Value = ((string)(Original_strPaymentTerms));
            }
            if ((Original_strInvoiceSchedule == null)) {
                this.Adapter.UpdateCommand.Parameters[545].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[546].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[545].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[546].Value = ((string)(Original_strInvoiceSchedule));
            }
            if ((Original_strInvoiceTemplate == null)) {
                this.Adapter.UpdateCommand.Parameters[547].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[548].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[547].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[548].Value = ((string)(Original_strInvoiceTemplate));
            }
            if ((Original_lngInvoiceLines.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[549].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[550].Value = ((int)(Original_lngInvoiceLines.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[549].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[550].Value = global::System.DBNull.Value;
            }
            if ((Original_strInvCellEmployeeNo == null)) {
                this.Adapter.UpdateCommand.Parameters[551].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[552].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[551].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[552].Value = ((string)(Original_strInvCellEmployeeNo));
            }
            if ((Original_strInvCellEmployeeName == null)) {
                this.Adapter.UpdateCommand.Parameters[553].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[554].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[553].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[554].Value = ((string)(Original_strInvCellEmployeeName));
            }
            if ((Original_strInvCellPosition == null)) {
                this.Adapter.UpdateCommand.Parameters[555].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[556].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[555].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[556].Value = ((string)(Original_strInvCellPosition));
            }
            if ((Original_strInvCellDescription == null)) {
                this.Adapter.UpdateCommand.Parameters[557].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[558].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[557].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[558].Value = ((string)(Original_strInvCellDescription));
            }
            if ((Original_strInvCellRate == null)) {
                this.Adapter.UpdateCommand.Parameters[559].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[560].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[559].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[560].Value = ((string)(Original_strInvCellRate));
            }
            if ((Original_strInvCellHours == null)) {
                this.Adapter.UpdateCommand.Parameters[561].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[562].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[561].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[562].Value = ((string)(Original_strInvCellHours));
            }
            if ((Original_strInvCellValue == null)) {
                this.Adapter.UpdateCommand.Parameters[563].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[564].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[563].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[564].Value = ((string)(Original_strInvCellValue));
            }
            if ((Original_strInvCellReference == null)) {
                this.Adapter.UpdateCommand.Parameters[565].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[566].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[565].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[566].Value = ((string)(Original_strInvCellReference));
            }
            if ((Original_strInvCellCoRegNo == null)) {
                this.Adapter.UpdateCommand.Parameters[567].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[568].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[567].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[568].Value = ((string)(Original_strInvCellCoRegNo));
            }
            if ((Original_strInvCellVATNo == null)) {
                this.Adapter.UpdateCommand.Parameters[569].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[570].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[569].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[570].Value = ((string)(Original_strInvCellVATNo));
            }
            if ((Original_strInvCellInvoiceNo == null)) {
                this.Adapter.UpdateCommand.Parameters[571].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[572].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[571].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[572].Value = ((string)(Original_strInvCellInvoiceNo));
            }
            if ((Original_strInvCellInvoiceDate == null)) {
                this.Adapter.UpdateCommand.Parameters[573].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[574].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[573].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[574].Value = ((string)(Original_strInvCellInvoiceDate));
            }
            if ((Original_strInvCellPONumber == null)) {
                this.Adapter.UpdateCommand.Parameters[575].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[576].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[575].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[576].Value = ((string)(Original_strInvCellPONumber));
            }
            if ((Original_strInvCellAccountNo == null)) {
                this.Adapter.UpdateCommand.Parameters[577].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[578].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[577].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[578].Value = ((string)(Original_strInvCellAccountNo));
            }
            if ((Original_strInvCellPaymentTerms == null)) {
                this.Adapter.UpdateCommand.Parameters[579].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[580].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[579].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[580].Value = ((string)(Original_strInvCellPaymentTerms));
            }
            if ((Original_strInvCellLogo == null)) {
                this.Adapter.UpdateCommand.Parameters[581].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[582].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[581].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[582].Value = ((string)(Original_strInvCellLogo));
            }
            if ((Original_strInvCellTotalNet == null)) {
                this.Adapter.UpdateCommand.Parameters[583].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[584].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[583].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[584].Value = ((string)(Original_strInvCellTotalNet));
            }
            if ((Original_strInvCellTotalVAT == null)) {
                this.Adapter.UpdateCommand.Parameters[585].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[586].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[585].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[586].Value = ((string)(Original_strInvCellTotalVAT));
            }
            if ((Original_strInvCellInvoiceTotal == null)) {
                this.Adapter.UpdateCommand.Parameters[587].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[588].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[587].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[588].Value = ((string)(Original_strInvCellInvoiceTotal));
            }
            if ((Original_lngInvoiceDetailStartRow.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[589].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[590].Value = ((int)(Original_lngInvoiceDetailStartRow.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[589].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[590].Value = global::System.DBNull.Value;
            }
            if ((Original_strInvCellInvoiceHeading == null)) {
                this.Adapter.UpdateCommand.Parameters[591].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[592].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[591].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[592].Value = ((string)(Original_strInvCellInvoiceHeading));
            }
            if ((Original_strInvoiceFolder == null)) {
                this.Adapter.UpdateCommand.Parameters[593].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[594].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[593].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[594].Value = ((string)(Original_strInvoiceFolder));
            }
            if ((Original_strInvCellCustomerAddress == null)) {
                this.Adapter.UpdateCommand.Parameters[595].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[596].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[595].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[596].Value = ((string)(Original_strInvCellCustomerAddress));
            }
            this.Adapter.UpdateCommand.Parameters[597].Value = ((bool)(Original_blnSuppressTreeView));
            if ((Original_strSubmissionSerialNo == null)) {
                this.Adapter.UpdateCommand.Parameters[598].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[599].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[598].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[599].Value = ((string)(Original_strSubmissionSerialNo));
            }
            if ((Original_lngCompanyBacsNo.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[600].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[601].Value = ((int)(Original_lngCompanyBacsNo.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[600].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[601].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[602].Value = ((bool)(Original_blnShowERNI));
            this.Adapter.UpdateCommand.Parameters[603].Value = ((bool)(Original_blnAllowHolAccRelease));
            if ((Original_strTemplateRef == null)) {
                this.Adapter.UpdateCommand.Parameters[604].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[605].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[604].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[605].Value = ((string)(Original_strTemplateRef));
            }
            if ((Original_lngGALRALIACompanyDatabaseID.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[606].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[607].Value = ((int)(Original_lngGALRALIACompanyDatabaseID.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[606].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[607].Value = global::System.DBNull.Value;
            }
            if ((Original_lngBasicPayAdjustment.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[608].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[609].Value = ((int)(Original_lngBasicPayAdjustment.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[608].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[609].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[610].Value = ((bool)(Original_blnThreePartP45Stat));
            this.Adapter.UpdateCommand.Parameters[611].Value = ((int)(Original_lngBacsPaymentType));
            this.Adapter.UpdateCommand.Parameters[612].Value = ((bool)(Original_blnExcludeOnHold));
            this.Adapter.UpdateCommand.Parameters[613].Value = ((bool)(Original_blnShowErsNIEarnOnCalcAudit));
            this.Adapter.UpdateCommand.Parameters[614].Value = ((bool)(Original_blnPrintBoxesOnMasterMailer));
            this.Adapter.UpdateCommand.Parameters[615].Value = ((bool)(Original_blnBankOfAmericaFormat));
            if ((Original_strCMECReference == null)) {
                this.Adapter.UpdateCommand.Parameters[616].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[617].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[616].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[617].Value = ((string)(Original_strCMECReference));
            }
            this.Adapter.UpdateCommand.Parameters[618].Value = ((bool)(Original_blnDEOFormat));
            this.Adapter.UpdateCommand.Parameters[619].Value = ((bool)(Original_blnEncryptemail));
            this.Adapter.UpdateCommand.Parameters[620].Value = ((bool)(Original_blnSuppressAddressOPHZ));
            if ((Original_strAPACSBACSNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[621].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[622].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[621].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[622].Value = ((string)(Original_strAPACSBACSNumber));
            }
            if ((Original_strAutoReportsFolder == null)) {
                this.Adapter.UpdateCommand.Parameters[623].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[624].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[623].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[624].Value = ((string)(Original_strAutoReportsFolder));
            }
            this.Adapter.UpdateCommand.Parameters[625].Value = ((bool)(Original_blnEmailPayslipToEmp));
            if ((Original_strPayFreqMigrated == null)) {
                this.Adapter.UpdateCommand.Parameters[626].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[627].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[626].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[627].Value = ((string)(Original_strPayFreqMigrated));
            }
            if ((Original_blnSalaried.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[628].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[629].Value = ((bool)(Original_blnSalaried.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[628].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[629].Value = global::System.DBNull.Value;
            }
            if ((Original_lngTargetPK.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[630].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[631].Value = ((int)(Original_lngTargetPK.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[630].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[631].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[632].Value = ((bool)(Original_blnRTIEnabled));
            this.Adapter.UpdateCommand.Parameters[633].Value = ((bool)(Original_blnBACSTELIP));
            this.Adapter.UpdateCommand.Parameters[634].Value = ((int)(Original_lngFKRTILog));
            this.Adapter.UpdateCommand.Parameters[635].Value = ((bool)(Original_blnRTIOnboarded));
            this.Adapter.UpdateCommand.Parameters[636].Value = ((bool)(Original_blnFinalSubmissionSubmitted));
            this.Adapter.UpdateCommand.Parameters[637].Value = ((bool)(Original_blnIrregularPayment));
            if ((Original_strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("Original_strNormalHoursWorked");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[638].Value = ((string)(Original_strNormalHoursWorked));
            }
            this.Adapter.UpdateCommand.Parameters[639].Value = ((bool)(Original_blnHolidayHours));
            this.Adapter.UpdateCommand.Parameters[640].Value = ((double)(Original_dblHolsAllowance));
            this.Adapter.UpdateCommand.Parameters[641].Value = ((int)(Original_lngFKLUPaymentMethod));
            this.Adapter.UpdateCommand.Parameters[642].Value = ((double)(Original_dblPayRate));
            this.Adapter.UpdateCommand.Parameters[643].Value = ((double)(Original_dblStdHours));
            this.Adapter.UpdateCommand.Parameters[644].Value = ((int)(Original_lngFKLUPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[645].Value = ((int)(Original_lngFKLUNICode));
            this.Adapter.UpdateCommand.Parameters[646].Value = ((int)(Original_lngFKPensionFund));
            if ((Original_strFaxNumber == null)) {
                this.Adapter.UpdateCommand.Parameters[647].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[648].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[647].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[648].Value = ((string)(Original_strFaxNumber));
            }
            if ((Original_strWebsite == null)) {
                this.Adapter.UpdateCommand.Parameters[649].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[650].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[649].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[650].Value = ((string)(Original_strWebsite));
            }
            this.Adapter.UpdateCommand.Parameters[651].Value = ((bool)(Original_blnHMRCPaymentQuarterly));
            if ((Original_strWorkTimes == null)) {
                this.Adapter.UpdateCommand.Parameters[652].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[653].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[652].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[653].Value = ((string)(Original_strWorkTimes));
            }
            this.Adapter.UpdateCommand.Parameters[654].Value = ((bool)(Original_blnPayDirect));
            if ((Original_dblTotalDue.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[655].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[656].Value = ((double)(Original_dblTotalDue.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[655].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[656].Value = global::System.DBNull.Value;
            }
            if ((Original_dblEOYTotalSSPRecovery.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[657].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[658].Value = ((double)(Original_dblEOYTotalSSPRecovery.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[657].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[658].Value = global::System.DBNull.Value;
            }
            if ((Original_strFooter == null)) {
                this.Adapter.UpdateCommand.Parameters[659].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[660].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[659].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[660].Value = ((string)(Original_strFooter));
            }
            this.Adapter.UpdateCommand.Parameters[661].Value = ((int)(Original_lngFKContactBureau));
            this.Adapter.UpdateCommand.Parameters[662].Value = ((bool)(Original_blnTotalLinesOnUmbrella));
            this.Adapter.UpdateCommand.Parameters[663].Value = ((System.DateTime)(Original_dtmDutyStart));
            this.Adapter.UpdateCommand.Parameters[664].Value = ((System.DateTime)(Original_dtmDBPasingEnd));
            this.Adapter.UpdateCommand.Parameters[665].Value = ((int)(Original_lngWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[666].Value = ((int)(Original_lngTwoWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[667].Value = ((int)(Original_lngFourWeeklyPostponement));
            this.Adapter.UpdateCommand.Parameters[668].Value = ((int)(Original_lngMonthlyPostponement));
            if ((Original_lngEASNumberOfParts.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[669].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[670].Value = ((int)(Original_lngEASNumberOfParts.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[669].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[670].Value = global::System.DBNull.Value;
            }
            if ((Original_strEASUniquePartID == null)) {
                this.Adapter.UpdateCommand.Parameters[671].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[672].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[671].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[672].Value = ((string)(Original_strEASUniquePartID));
            }
            this.Adapter.UpdateCommand.Parameters[673].Value = ((System.DateTime)(Original_dtmEPSInactivityDate));
            this.Adapter.UpdateCommand.Parameters[674].Value = ((int)(Original_lngAnnualTaxMonth));
            this.Adapter.UpdateCommand.Parameters[675].Value = ((int)(Original_lngHMRCPayment));
            this.Adapter.UpdateCommand.Parameters[676].Value = ((bool)(Original_blnSplitPAYEScheme));
            this.Adapter.UpdateCommand.Parameters[677].Value = ((bool)(Original_blnOnePageCalcAuditReport));
            this.Adapter.UpdateCommand.Parameters[678].Value = ((bool)(Original_blnForiegnTaxDeduction));
            this.Adapter.UpdateCommand.Parameters[679].Value = ((int)(Original_lngFKAdditionDeductionForiegnTax));
            this.Adapter.UpdateCommand.Parameters[680].Value = ((bool)(Original_blnAllowTalmevikToAssessWorkers));
            this.Adapter.UpdateCommand.Parameters[681].Value = ((int)(Original_lngFKAEPensionSchemeType));
            this.Adapter.UpdateCommand.Parameters[682].Value = ((System.DateTime)(Original_dtmThreeYearAnniversary));
            this.Adapter.UpdateCommand.Parameters[683].Value = ((bool)(Original_blnStagingAssesmentRun));
            this.Adapter.UpdateCommand.Parameters[684].Value = ((int)(Original_lngEmploymentAllowance));
            if ((Original_strCOTAXUTR == null)) {
                throw new global::System.ArgumentNullException("Original_strCOTAXUTR");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[685].Value = ((string)(Original_strCOTAXUTR));
            }
            if ((Original_strSAUTR == null)) {
                throw new global::System.ArgumentNullException("Original_strSAUTR");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[686].Value = ((string)(Original_strSAUTR));
            }
            this.Adapter.UpdateCommand.Parameters[687].Value = ((int)(Original_lngFKBankAccountHMRC));
            this.Adapter.UpdateCommand.Parameters[688].Value = ((bool)(Original_blnUseBankForHMRCREpayments));
            this.Adapter.UpdateCommand.Parameters[689].Value = ((bool)(Original_blnBankAccountDetailsSentToHMRC));
            this.Adapter.UpdateCommand.Parameters[690].Value = ((System.DateTime)(Original_dtmEmpAllowSubmissionDate));
            this.Adapter.UpdateCommand.Parameters[691].Value = ((bool)(Original_blnMicroEmployerTempRelaxation));
            this.Adapter.UpdateCommand.Parameters[692].Value = ((bool)(Original_blnPostponeAssessonStaging));
            this.Adapter.UpdateCommand.Parameters[693].Value = ((bool)(Original_blnPostponeNewEmployees));
            this.Adapter.UpdateCommand.Parameters[694].Value = ((bool)(Original_blnEnableEJPostponement));
            this.Adapter.UpdateCommand.Parameters[695].Value = ((bool)(Original_blnPRPalignedToTaxperiod));
            this.Adapter.UpdateCommand.Parameters[696].Value = ((bool)(Original_blnProRataAgreement));
            this.Adapter.UpdateCommand.Parameters[697].Value = ((System.DateTime)(Original_dtmDelayAssessmentDate));
            this.Adapter.UpdateCommand.Parameters[698].Value = ((int)(Original_lngWeeklyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[699].Value = ((int)(Original_lngTwoWeeklyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[700].Value = ((int)(Original_lngFourWeeklyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[701].Value = ((int)(Original_lngMonthlyPostponementNewEmp));
            this.Adapter.UpdateCommand.Parameters[702].Value = ((int)(Original_lngPostponeAllNewEmps));
            this.Adapter.UpdateCommand.Parameters[703].Value = ((int)(Original_lngWeeklyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[704].Value = ((int)(Original_lngTwoWeeklyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[705].Value = ((int)(Original_lngFourWeeklyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[706].Value = ((int)(Original_lngMonthlyPostponementEJ));
            this.Adapter.UpdateCommand.Parameters[707].Value = ((int)(Original_lngPostponeAllEJs));
            this.Adapter.UpdateCommand.Parameters[708].Value = ((bool)(Original_blnDefineOwnPostponementOnStaging));
            this.Adapter.UpdateCommand.Parameters[709].Value = ((bool)(Original_blnWholeMonthPostponementOnNewEmp));
            this.Adapter.UpdateCommand.Parameters[710].Value = ((bool)(Original_blnWholeMonthPostponementOnEJ));
            this.Adapter.UpdateCommand.Parameters[711].Value = ((int)(Original_lngEffectiveDateOption));
            this.Adapter.UpdateCommand.Parameters[712].Value = ((int)(Original_lngEmailDeliveryMethodEnum));
            if ((Original_strEmailSmtpServer == null)) {
                throw new global::System.ArgumentNullException("Original_strEmailSmtpServer");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[713].Value = ((string)(Original_strEmailSmtpServer));
            }
            this.Adapter.UpdateCommand.Parameters[714].Value = ((int)(Original_lngEmailSmtpPortNo));
            if ((Original_strEmailLoginName == null)) {
                throw new global::System.ArgumentNullException("Original_strEmailLoginName");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[715].Value = ((string)(Original_strEmailLoginName));
            }
            if ((Original_strEmailLoginPassword == null)) {
                throw new global::System.ArgumentNullException("Original_strEmailLoginPassword");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[716].Value = ((string)(Original_strEmailLoginPassword));
            }
            if ((Original_strEmailSenderName == null)) {
                throw new global::System.ArgumentNullException("Original_strEmailSenderName");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[717].Value = ((string)(Original_strEmailSenderName));
            }
            this.Adapter.UpdateCommand.Parameters[718].Value = ((double)(Original_dblBFEmpAllowance));
            this.Adapter.UpdateCommand.Parameters[719].Value = ((int)(Original_lngEASetAndEPSSubmittedPeriod));
            this.Adapter.UpdateCommand.Parameters[720].Value = ((bool)(Original_blnEmailSmtpSSL));
            if ((Original_strEmailSenderAddress == null)) {
                throw new global::System.ArgumentNullException("Original_strEmailSenderAddress");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[721].Value = ((string)(Original_strEmailSenderAddress));
            }
            this.Adapter.UpdateCommand.Parameters[722].Value = ((System.DateTime)(Original_dtmLastDateOfReportedInactivity));
            this.Adapter.UpdateCommand.Parameters[723].Value = ((int)(Original_lngenmPortalStatus));
            this.Adapter.UpdateCommand.Parameters[724].Value = ((long)(Original_lngWPKCompany));
            this.Adapter.UpdateCommand.Parameters[725].Value = ((int)(Original_lngenmPortalRowStatus));
            this.Adapter.UpdateCommand.Parameters[726].Value = ((int)(Original_lngEABroughtForwardPeriod));
            this.Adapter.UpdateCommand.Parameters[727].Value = ((bool)(Original_blnAEActionPlanCreated));
            this.Adapter.UpdateCommand.Parameters[728].Value = ((bool)(Original_blnAECostAnalysisProduced));
            this.Adapter.UpdateCommand.Parameters[729].Value = ((bool)(Original_blnAEEmployerDataVerified));
            this.Adapter.UpdateCommand.Parameters[730].Value = ((bool)(Original_blnAEDeclarationOfComplianceSubmitted));
            this.Adapter.UpdateCommand.Parameters[731].Value = ((bool)(Original_blnTalmevikToSubmitAEComms));
            this.Adapter.UpdateCommand.Parameters[732].Value = ((bool)(Original_blnTalmevikToProduceAELetters));
            this.Adapter.UpdateCommand.Parameters[733].Value = ((bool)(Original_blnNestRetrieveCurrentSetupDetails));
            this.Adapter.UpdateCommand.Parameters[734].Value = ((int)(Original_lngenmMonthlyPayslipDateSetting));
            this.Adapter.UpdateCommand.Parameters[735].Value = ((int)(Original_lngDayOfMonth));
            this.Adapter.UpdateCommand.Parameters[736].Value = ((int)(Original_lngenmWeekInMonth));
            this.Adapter.UpdateCommand.Parameters[737].Value = ((int)(Original_lngenmDayOfWeek));
            this.Adapter.UpdateCommand.Parameters[738].Value = ((System.DateTime)(Original_dtmNextThreeYearAnniversary));
            this.Adapter.UpdateCommand.Parameters[739].Value = ((int)(Original_lngFKLUInvoiceFrequency));
            this.Adapter.UpdateCommand.Parameters[740].Value = ((int)(Original_lngenmInvoiceMethod));
            this.Adapter.UpdateCommand.Parameters[741].Value = ((int)(Original_lngInvoiceDueDays));
            this.Adapter.UpdateCommand.Parameters[742].Value = ((int)(Original_lngenmAutoChaseLevel));
            this.Adapter.UpdateCommand.Parameters[743].Value = ((bool)(Original_blnVATApplicable));
            this.Adapter.UpdateCommand.Parameters[744].Value = ((bool)(Original_blnEnableInvoicing));
            if ((Original_strInvoicePrefix == null)) {
                throw new global::System.ArgumentNullException("Original_strInvoicePrefix");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[745].Value = ((string)(Original_strInvoicePrefix));
            }
            if ((Original_strInvoiceSuffix == null)) {
                throw new global::System.ArgumentNullException("Original_strInvoiceSuffix");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[746].Value = ((string)(Original_strInvoiceSuffix));
            }
            this.Adapter.UpdateCommand.Parameters[747].Value = ((int)(Original_lngInvoiceNumberSeed));
            this.Adapter.UpdateCommand.Parameters[748].Value = ((int)(Original_lngenmPayPeriodPRPType));
            this.Adapter.UpdateCommand.Parameters[749].Value = ((System.DateTime)(Original_dtmLastSyncedWithPensionProvider));
            this.Adapter.UpdateCommand.Parameters[750].Value = ((System.DateTime)(Original_dtmReEnrolmentDate));
            if ((Original_strCompaniesHouseNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strCompaniesHouseNumber");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[751].Value = ((string)(Original_strCompaniesHouseNumber));
            }
            if ((Original_strMiraRexLetterCode == null)) {
                throw new global::System.ArgumentNullException("Original_strMiraRexLetterCode");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[752].Value = ((string)(Original_strMiraRexLetterCode));
            }
            this.Adapter.UpdateCommand.Parameters[753].Value = ((bool)(Original_blnCompanyAutoEnrolmentSettingsSelected));
            this.Adapter.UpdateCommand.Parameters[754].Value = ((bool)(Original_blnQualifyingEarningsConfigured));
            this.Adapter.UpdateCommand.Parameters[755].Value = ((int)(Original_lngenmNetToGrossPensionOperation));
            if ((Original_strAccountingReference == null)) {
                throw new global::System.ArgumentNullException("Original_strAccountingReference");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[756].Value = ((string)(Original_strAccountingReference));
            }
            this.Adapter.UpdateCommand.Parameters[757].Value = ((int)(Original_lngenmBillingModel));
            this.Adapter.UpdateCommand.Parameters[758].Value = ((long)(Original_lngWFKPortalRegistration));
            this.Adapter.UpdateCommand.Parameters[759].Value = ((int)(Original_lngenmApprenticeLevyClaimStatus));
            this.Adapter.UpdateCommand.Parameters[760].Value = ((double)(Original_dblApprenticeLevyAllowance));
            this.Adapter.UpdateCommand.Parameters[761].Value = ((double)(Original_dblBFApprenticeLevyPaid));
            this.Adapter.UpdateCommand.Parameters[762].Value = ((int)(Original_lngApprenticeLevyBFPeriod));
            this.Adapter.UpdateCommand.Parameters[763].Value = ((bool)(Original_blnAERedeclarationOfComplianceSubmitted));
            this.Adapter.UpdateCommand.Parameters[764].Value = ((double)(Original_dblInvoiceDiscountAmount));
            this.Adapter.UpdateCommand.Parameters[765].Value = ((bool)(Original_blnBasicPlusHolidayInUmbrellaEarnings));
            this.Adapter.UpdateCommand.Parameters[766].Value = ((double)(Original_dblApprenticeLevyOverride));
            this.Adapter.UpdateCommand.Parameters[767].Value = ((double)(Original_dblApprenticeLevyAllowanceOverride));
            this.Adapter.UpdateCommand.Parameters[768].Value = ((int)(Original_lngenmInvoiceDateOption));
            if ((Original_strBACSReference == null)) {
                throw new global::System.ArgumentNullException("Original_strBACSReference");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[769].Value = ((string)(Original_strBACSReference));
            }
            this.Adapter.UpdateCommand.Parameters[770].Value = ((int)(Original_lngenmPortalSynchronisation));
            this.Adapter.UpdateCommand.Parameters[771].Value = ((int)(Original_lngenmEmployeePortalAccess));
            this.Adapter.UpdateCommand.Parameters[772].Value = ((int)(Original_lngenmEmployeePayslipReleaseTiming));
            this.Adapter.UpdateCommand.Parameters[773].Value = ((int)(Original_lngenmEmployeeP60ReleaseTiming));
            this.Adapter.UpdateCommand.Parameters[774].Value = ((int)(Original_lngenmEmployeeP45ReleaseTiming));
            this.Adapter.UpdateCommand.Parameters[775].Value = ((int)(Original_lngenmPayslipType));
            this.Adapter.UpdateCommand.Parameters[776].Value = ((int)(Original_lngenmCompanyPortalAccess));
            this.Adapter.UpdateCommand.Parameters[777].Value = ((int)(Original_lngenmAllowCompanyToSetRemittancePaid));
            this.Adapter.UpdateCommand.Parameters[778].Value = ((int)(lngPKCompany));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
