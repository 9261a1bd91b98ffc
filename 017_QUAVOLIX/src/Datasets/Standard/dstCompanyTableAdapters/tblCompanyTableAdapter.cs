/*
 * Copies the caller's values into the insert command that this.Adapter holds, then runs it against
 * the database and returns the count that ExecuteNonQuery reports. Values go into Parameters[0]
 * through Parameters[317] strictly by position. Null strings, a null byte array and empty Nullable
 * values become DBNull, except for twenty strings that raise ArgumentNullException instead. After
 * every slot is filled, the command's connection is opened only if it is not already open. The
 * finally block closes it again only if it was Closed beforehand, so a caller that holds its own
 * open connection keeps it open.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.ComponentModel;
using System.Xml.Serialization;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX.Datasets.Standard.dstCompanyTableAdapters {
	/// <summary>
	///Represents the connection and commands used to retrieve and save data.
	///</summary>
	public partial class tblCompanyTableAdapter : global::System.ComponentModel.Component {
		
		/// <summary>
		/// Inserts one record by filling all 318 positional parameters of the shared insert command
		/// and executing it once. The attributes mark it as the default Insert method for
		/// data-source designers and tell the debugger to step over it. It is virtual, so a
		/// subclass can replace the whole mapping. The result is whatever ExecuteNonQuery returns
		/// for that command. No value is range-checked or cross-checked here; every rule beyond
		/// null handling is left to the database. Any exception from opening or executing reaches
		/// the caller.
		/// </summary>
		[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
		[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
		[global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
		[global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
		public virtual int Insert(int lngFKBankAccount, int lngFKLUPayFrequency, int lngFKLUBACSFileFormat, global::System.Nullable<int> lngFKContact, global::System.Nullable<int> lngFKPayslipReport, string strGLCode, int lngGLCodeCompanyLength, int lngGLCodeDivisionLength, int lngGLCodeDepartmentLength, int lngGLCodeLocationLength, int lngGLCodeEventLength, int lngGLCodeCompanyPosition, int lngGLCodeDivisionPosition, int lngGLCodeDepartmentPosition, int lngGLCodeLocationPosition, int lngGLCodeEventPosition, string strVPCompanyRef, string strCompanyName, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strCountry, string strPhoneNumber, string strTaxRef, string strAutoPayRef, string strAutoPayAcNo, string strAutoPayCustomerNumber, bool blnDepartment, bool blnDivision, bool blnLocation, global::System.Nullable<int> lngViewByDepartment, global::System.Nullable<int> lngViewByDivision, global::System.Nullable<int> lngViewByLocation, global::System.Nullable<int> lngNICMethod, global::System.Nullable<int> lngCalculationType, bool blnSERelief, bool blnForenamesOnPayslip, bool blnDisplayForenames, bool blnShowPayMethod, bool blnPrintZeroNetPay, string strEOYPermit, global::System.Nullable<double> dblRounding, global::System.Nullable<int> lngStaffNoLength, bool blnPayPeriodsAccepted, bool blnClosed, bool blnLocked, bool blnTaxCodesUplifted, bool blnPrintSecurityPayslipBoxes, bool blnSortByStaffNumber, bool blnSortByStaffName, bool blnSortByCurrentTaxPeriod, bool blnIncludeLeavers, bool blnAlwaysExpandDisplayTree, global::System.Nullable<int> lngMigrationToNextTaxYear, bool blnSinglePayslipPerPage, bool blnShowBACSHeader, global::System.Nullable<int> lngSchemeType, string strECON, string strECONSuffix, global::System.Nullable<int> lngECONSchemeType, global::System.Nullable<global::System.DateTime> dtmLockedDate, string strLockedBy, global::System.Nullable<global::System.DateTime> dtmCreationDate, global::System.Nullable<global::System.DateTime> dtmModificationDate, string strBACSDefaultPath, bool blnShowHolidayPay, bool blnShowEmployersPension, bool blnPrintSalutation, bool blnSuppressTitles, bool blnShowAddressOnPayrollLabels, bool blnPayifNoHours, global::System.Nullable<double> dblHolidayGPPer, global::System.Nullable<double> dblGrossPayLimit, global::System.Nullable<int> lngTreeViewDisplayOrder, bool blnShowHolidayCredits, string strRemittersNarrative, string strBeneficiaryNarrative, bool blnPageThrowSections, bool blnSupressSupercededP11, bool blnParallelRun, bool blnBacsReportIncOpenedEmp, global::System.Nullable<global::System.DateTime> dtmGoLiveDate, int lngFKTaxDistrict, string strCompanyGLCode, bool blnDisableHolCreditWarning, bool blnCalcAuditNINetRebate, bool blnSuppressTitleShading, bool blnHolCreditsIncStatPayments, string strSenderId, string strAuthenicationValue, string strP14UniqueID, bool blnEOYAccepted, string strClientNumber, global::System.Nullable<int> lngCompanyIndex, global::System.Nullable<int> lngAverageHoursPeriod, global::System.Nullable<int> lngFontSize, bool blnShowEeCostIRRem, bool blnEmployeePayAdvice, int lngFKSection, string strEmailAddress, string strAccountOfficeRef, string strAccountOffice, string strEmailPassword, global::System.Nullable<global::System.DateTime> dtmCessationDate, bool blnFBI2Registered, bool blnCHAPSAdviceIndicator, string strCHAPSPaymentNarrative, string strEOYCorreleationID, string strEOYStatus, string strEOYP35PartCorreleationID, string strEOYP35PartStatus, string strEOYP14PartCorreleationID, string strEOYP14PartStatus, string strEOYError, string strEOYP35PartError, string strEOYP14PartError, bool blnYTDIRRem, string strUserDefinedLabel1, string strUserDefinedLabel2, string strUserDefinedLabel3, string strUserDefinedLabel4, string strUserDefinedLabel5, global::System.Nullable<int> lngFKCompanyExtension, bool blnWindowedOHPZ1, string strLogoLocation, byte[] imgLogo, string strCoRegNo, string strVATNo, string strAccountNo, bool blnPrePrintedStationary, bool blnNonDisclosure, global::System.Nullable<int> lngNextInvoiceNo, string strPaymentTerms, string strInvoiceSchedule, string strInvoiceTemplate, global::System.Nullable<int> lngInvoiceLines, string strInvCellEmployeeNo, string strInvCellEmployeeName, string strInvCellPosition, string strInvCellDescription, string strInvCellRate, string strInvCellHours, string strInvCellValue, string strInvCellReference, string strInvCellCoRegNo, string strInvCellVATNo, string strInvCellInvoiceNo, string strInvCellInvoiceDate, string strInvCellPONumber, string strInvCellAccountNo, string strInvCellPaymentTerms, string strInvCellLogo, string strInvCellTotalNet, string strInvCellTotalVAT, string strInvCellInvoiceTotal, global::System.Nullable<int> lngInvoiceDetailStartRow, string strInvCellInvoiceHeading, string strInvoiceFolder, string strInvCellCustomerAddress, bool blnSuppressTreeView, string strSubmissionSerialNo, global::System.Nullable<int> lngCompanyBacsNo, bool blnShowERNI, bool blnAllowHolAccRelease, string strTemplateRef, global::System.Nullable<int> lngGALRALIACompanyDatabaseID, global::System.Nullable<int> lngBasicPayAdjustment, bool blnThreePartP45Stat, int lngBacsPaymentType, bool blnExcludeOnHold, bool blnShowErsNIEarnOnCalcAudit, bool blnPrintBoxesOnMasterMailer, bool blnBankOfAmericaFormat, string strCMECReference, bool blnDEOFormat, bool blnEncryptemail, bool blnSuppressAddressOPHZ, string strAPACSBACSNumber, string strAutoReportsFolder, bool blnEmailPayslipToEmp, string strPayFreqMigrated, global::System.Nullable<bool> blnSalaried, global::System.Nullable<int> lngTargetPK, bool blnRTIEnabled, bool blnBACSTELIP, int lngFKRTILog, bool blnRTIOnboarded, bool blnFinalSubmissionSubmitted, bool blnIrregularPayment, string strNormalHoursWorked, bool blnHolidayHours, double dblHolsAllowance, int lngFKLUPaymentMethod, double dblPayRate, double dblStdHours, int lngFKLUPensionSchemeType, int lngFKLUNICode, int lngFKPensionFund, string strFaxNumber, string strWebsite, bool blnHMRCPaymentQuarterly, string strWorkTimes, string strQuarterlyRptText, string strQuartRptModified, string strSignature, bool blnPayDirect, global::System.Nullable<double> dblTotalDue, global::System.Nullable<double> dblEOYTotalSSPRecovery, string strFooter, int lngFKContactBureau, bool blnTotalLinesOnUmbrella, System.DateTime dtmDutyStart, System.DateTime dtmDBPasingEnd, int lngWeeklyPostponement, int lngTwoWeeklyPostponement, int lngFourWeeklyPostponement, int lngMonthlyPostponement, global::System.Nullable<int> lngEASNumberOfParts, string strEASUniquePartID, System.DateTime dtmEPSInactivityDate, int lngAnnualTaxMonth, int lngHMRCPayment, bool blnSplitPAYEScheme, bool blnOnePageCalcAuditReport, bool blnForiegnTaxDeduction, int lngFKAdditionDeductionForiegnTax, bool blnAllowTalmevikToAssessWorkers, int lngFKAEPensionSchemeType, System.DateTime dtmThreeYearAnniversary, bool blnStagingAssesmentRun, int lngEmploymentAllowance, string strCOTAXUTR, string strSAUTR, int lngFKBankAccountHMRC, bool blnUseBankForHMRCREpayments, bool blnBankAccountDetailsSentToHMRC, System.DateTime dtmEmpAllowSubmissionDate, bool blnMicroEmployerTempRelaxation, bool blnPostponeAssessonStaging, bool blnPostponeNewEmployees, bool blnEnableEJPostponement, bool blnPRPalignedToTaxperiod, bool blnProRataAgreement, System.DateTime dtmDelayAssessmentDate, int lngWeeklyPostponementNewEmp, int lngTwoWeeklyPostponementNewEmp, int lngFourWeeklyPostponementNewEmp, int lngMonthlyPostponementNewEmp, int lngPostponeAllNewEmps, int lngWeeklyPostponementEJ, int lngTwoWeeklyPostponementEJ, int lngFourWeeklyPostponementEJ, int lngMonthlyPostponementEJ, int lngPostponeAllEJs, bool blnDefineOwnPostponementOnStaging, bool blnWholeMonthPostponementOnNewEmp, bool blnWholeMonthPostponementOnEJ, int lngEffectiveDateOption, int lngEmailDeliveryMethodEnum, string strEmailSmtpServer, int lngEmailSmtpPortNo, string strEmailLoginName, string strEmailLoginPassword, string strEmailSenderName, double dblBFEmpAllowance, int lngEASetAndEPSSubmittedPeriod, bool blnEmailSmtpSSL, string strEmailSenderAddress, System.DateTime dtmLastDateOfReportedInactivity, string strEmailSubject, string strEmailMessage, int lngenmPortalStatus, int lngWPKCompany, int lngenmPortalRowStatus, int lngEABroughtForwardPeriod, bool blnAEActionPlanCreated, bool blnAECostAnalysisProduced, bool blnAEEmployerDataVerified, bool blnAEDeclarationOfComplianceSubmitted, bool blnTalmevikToSubmitAEComms, bool blnTalmevikToProduceAELetters, string strCompanyEmailSubject, string strCompanyEmailMessage, bool blnNestRetrieveCurrentSetupDetails, int lngenmMonthlyPayslipDateSetting, int lngDayOfMonth, int lngenmWeekInMonth, int lngenmDayOfWeek, string strAutoEnrolmentNotes, System.DateTime dtmNextThreeYearAnniversary, int lngFKLUInvoiceFrequency, int lngenmInvoiceMethod, int lngInvoiceDueDays, int lngenmAutoChaseLevel, bool blnVATApplicable, bool blnEnableInvoicing, string strInvoicePrefix, string strInvoiceSuffix, int lngInvoiceNumberSeed, int lngenmPayPeriodPRPType, string strAutoEnrolmentLetter, string strAutoEnrolmentInsert, string strNonEnrolmentLetter, string strPostponementLetter, System.DateTime dtmLastSyncedWithPensionProvider, System.DateTime dtmReEnrolmentDate, string strCompaniesHouseNumber, string strMiraRexLetterCode, bool blnCompanyAutoEnrolmentSettingsSelected, bool blnQualifyingEarningsConfigured, int lngenmNetToGrossPensionOperation, string strAccountingReference, int lngenmBillingModel, long lngWFKPortalRegistration, double dblInvoiceDiscountAmount, int lngenmPortalSynchronisation) {
			// Parameters are addressed by index, not by name, so argument order and collection
			// order must stay in step. Inserting or removing a parameter anywhere shifts every
			// later index, and each of the assignments after it would then feed the wrong column.
			// The three leading foreign-key ints are plain int, so they are always sent as values
			// and the caller has no way to send NULL for them.
			this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKBankAccount));
			this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKLUPayFrequency));
			this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKLUBACSFileFormat));
			// Nullable ints follow one pattern: HasValue picks between the unwrapped int and
			// DBNull.Value. For example, lngFKContact = 7 stores the boxed 7 in slot 3.
			// lngFKContact = null stores DBNull.Value, which the provider sends as SQL NULL. A
			// plain C# null in Value would not be sent as NULL, which is why the substitution is
			// needed.
			if ((lngFKContact.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKContact.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
			}
			if ((lngFKPayslipReport.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngFKPayslipReport.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
			}
			// Reference-type strings use the null check directly. Only null is turned into DBNull,
			// and any other string reference, whatever its content, is passed through unchanged.
			// The cast to string does nothing at run time; the value is stored as an object either
			// way.
			if ((strGLCode == null)) {
				this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[5].Value = ((string)(strGLCode));
			}
			// These ten ints are lengths and positions for segments of the GL code, and none of
			// them can be NULL. Nothing here checks that a position plus a length fits inside
			// strGLCode, that segments do not overlap, or that the numbers are non-negative. For
			// instance, a length of 4 at position 10 is written exactly as given even if strGLCode
			// is only 6 characters long.
			this.Adapter.InsertCommand.Parameters[6].Value = ((int)(lngGLCodeCompanyLength));
			this.Adapter.InsertCommand.Parameters[7].Value = ((int)(lngGLCodeDivisionLength));
			this.Adapter.InsertCommand.Parameters[8].Value = ((int)(lngGLCodeDepartmentLength));
			this.Adapter.InsertCommand.Parameters[9].Value = ((int)(lngGLCodeLocationLength));
			this.Adapter.InsertCommand.Parameters[10].Value = ((int)(lngGLCodeEventLength));
			this.Adapter.InsertCommand.Parameters[11].Value = ((int)(lngGLCodeCompanyPosition));
			this.Adapter.InsertCommand.Parameters[12].Value = ((int)(lngGLCodeDivisionPosition));
			this.Adapter.InsertCommand.Parameters[13].Value = ((int)(lngGLCodeDepartmentPosition));
			this.Adapter.InsertCommand.Parameters[14].Value = ((int)(lngGLCodeLocationPosition));
			this.Adapter.InsertCommand.Parameters[15].Value = ((int)(lngGLCodeEventPosition));
			// From here to slot 28, each reference or address string maps null to DBNull
			// independently. A partly filled address, such as strAddress1 set and strAddress2 to
			// strAddress4 null, is stored as one value followed by three NULL columns.
			if ((strVPCompanyRef == null)) {
				this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[16].Value = ((string)(strVPCompanyRef));
			}
			if ((strCompanyName == null)) {
				this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[17].Value = ((string)(strCompanyName));
			}
			if ((strAddress1 == null)) {
				this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[18].Value = ((string)(strAddress1));
			}
			if ((strAddress2 == null)) {
				this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[19].Value = ((string)(strAddress2));
			}
			if ((strAddress3 == null)) {
				this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[20].Value = ((string)(strAddress3));
			}
			if ((strAddress4 == null)) {
				this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[21].Value = ((string)(strAddress4));
			}
			if ((strPostcode == null)) {
				this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[22].Value = ((string)(strPostcode));
			}
			if ((strCountry == null)) {
				this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[23].Value = ((string)(strCountry));
			}
			if ((strPhoneNumber == null)) {
				this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[24].Value = ((string)(strPhoneNumber));
			}
			if ((strTaxRef == null)) {
				this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[25].Value = ((string)(strTaxRef));
			}
			if ((strAutoPayRef == null)) {
				this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[26].Value = ((string)(strAutoPayRef));
			}
			if ((strAutoPayAcNo == null)) {
				this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[27].Value = ((string)(strAutoPayAcNo));
			}
			if ((strAutoPayCustomerNumber == null)) {
				this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[28].Value = ((string)(strAutoPayCustomerNumber));
			}
			// Plain bool flags have no null branch, so every bool slot always receives true or
			// false. A caller that wants "not set" for one of these has no way to express it
			// through this method; default(bool) is stored as false.
			this.Adapter.InsertCommand.Parameters[29].Value = ((bool)(blnDepartment));
			this.Adapter.InsertCommand.Parameters[30].Value = ((bool)(blnDivision));
			this.Adapter.InsertCommand.Parameters[31].Value = ((bool)(blnLocation));
			// The three view-by values are nullable ints, unlike the blnDepartment, blnDivision
			// and blnLocation flags just above them. So a caller can switch a grouping on while
			// leaving its view choice NULL. Nothing here ties a view value to its matching flag.
			if ((lngViewByDepartment.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[32].Value = ((int)(lngViewByDepartment.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
			}
			if ((lngViewByDivision.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[33].Value = ((int)(lngViewByDivision.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
			}
			if ((lngViewByLocation.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[34].Value = ((int)(lngViewByLocation.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
			}
			if ((lngNICMethod.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[35].Value = ((int)(lngNICMethod.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
			}
			if ((lngCalculationType.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[36].Value = ((int)(lngCalculationType.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
			}
			// A second run of unconditional flags. Each is written as a concrete bool no matter
			// what other arguments say, for example blnSortByStaffNumber and blnSortByStaffName in
			// slots 50 and 51 can both be true at once.
			this.Adapter.InsertCommand.Parameters[37].Value = ((bool)(blnSERelief));
			this.Adapter.InsertCommand.Parameters[38].Value = ((bool)(blnForenamesOnPayslip));
			this.Adapter.InsertCommand.Parameters[39].Value = ((bool)(blnDisplayForenames));
			this.Adapter.InsertCommand.Parameters[40].Value = ((bool)(blnShowPayMethod));
			this.Adapter.InsertCommand.Parameters[41].Value = ((bool)(blnPrintZeroNetPay));
			if ((strEOYPermit == null)) {
				this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[42].Value = ((string)(strEOYPermit));
			}
			// Nullable doubles follow the same HasValue pattern as the nullable ints. dblRounding
			// = 0.5 stores 0.5 in slot 43, while null stores DBNull. A value of 0.0 is a real
			// value and is stored as 0, not as NULL, so zero and "unset" stay distinct.
			if ((dblRounding.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[43].Value = ((double)(dblRounding.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
			}
			if ((lngStaffNoLength.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[44].Value = ((int)(lngStaffNoLength.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
			}
			// Slots 45 to 54 are all unconditional bools, including the closed and locked state
			// flags. Setting blnLocked here does not fill dtmLockedDate or strLockedBy further
			// down; each of those is handled only by its own argument.
			this.Adapter.InsertCommand.Parameters[45].Value = ((bool)(blnPayPeriodsAccepted));
			this.Adapter.InsertCommand.Parameters[46].Value = ((bool)(blnClosed));
			this.Adapter.InsertCommand.Parameters[47].Value = ((bool)(blnLocked));
			this.Adapter.InsertCommand.Parameters[48].Value = ((bool)(blnTaxCodesUplifted));
			this.Adapter.InsertCommand.Parameters[49].Value = ((bool)(blnPrintSecurityPayslipBoxes));
			this.Adapter.InsertCommand.Parameters[50].Value = ((bool)(blnSortByStaffNumber));
			this.Adapter.InsertCommand.Parameters[51].Value = ((bool)(blnSortByStaffName));
			this.Adapter.InsertCommand.Parameters[52].Value = ((bool)(blnSortByCurrentTaxPeriod));
			this.Adapter.InsertCommand.Parameters[53].Value = ((bool)(blnIncludeLeavers));
			this.Adapter.InsertCommand.Parameters[54].Value = ((bool)(blnAlwaysExpandDisplayTree));
			// lngMigrationToNextTaxYear is nullable, so an unset value becomes NULL rather than 0.
			// The same holds for lngSchemeType in slot 58 and lngECONSchemeType in slot 61.
			if ((lngMigrationToNextTaxYear.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[55].Value = ((int)(lngMigrationToNextTaxYear.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[56].Value = ((bool)(blnSinglePayslipPerPage));
			this.Adapter.InsertCommand.Parameters[57].Value = ((bool)(blnShowBACSHeader));
			if ((lngSchemeType.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[58].Value = ((int)(lngSchemeType.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[58].Value = global::System.DBNull.Value;
			}
			// strECON and strECONSuffix are independent nullable strings. One can be NULL while
			// the other has a value, and no combined format is checked here.
			if ((strECON == null)) {
				this.Adapter.InsertCommand.Parameters[59].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[59].Value = ((string)(strECON));
			}
			if ((strECONSuffix == null)) {
				this.Adapter.InsertCommand.Parameters[60].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[60].Value = ((string)(strECONSuffix));
			}
			if ((lngECONSchemeType.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[61].Value = ((int)(lngECONSchemeType.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[61].Value = global::System.DBNull.Value;
			}
			// Nullable DateTime arguments are unwrapped only when HasValue is true. For example,
			// dtmLockedDate holding a date puts that DateTime in slot 62, and a null leaves
			// DBNull. The creation and modification dates in slots 64 and 65 are taken from the
			// caller as well; this method does not stamp the current time into them.
			if ((dtmLockedDate.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[62].Value = ((System.DateTime)(dtmLockedDate.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
			}
			if ((strLockedBy == null)) {
				this.Adapter.InsertCommand.Parameters[63].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[63].Value = ((string)(strLockedBy));
			}
			if ((dtmCreationDate.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[64].Value = ((System.DateTime)(dtmCreationDate.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[64].Value = global::System.DBNull.Value;
			}
			if ((dtmModificationDate.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[65].Value = ((System.DateTime)(dtmModificationDate.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[65].Value = global::System.DBNull.Value;
			}
			if ((strBACSDefaultPath == null)) {
				this.Adapter.InsertCommand.Parameters[66].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[66].Value = ((string)(strBACSDefaultPath));
			}
			// Six more display flags, each sent as a concrete bool with no null path.
			this.Adapter.InsertCommand.Parameters[67].Value = ((bool)(blnShowHolidayPay));
			this.Adapter.InsertCommand.Parameters[68].Value = ((bool)(blnShowEmployersPension));
			this.Adapter.InsertCommand.Parameters[69].Value = ((bool)(blnPrintSalutation));
			this.Adapter.InsertCommand.Parameters[70].Value = ((bool)(blnSuppressTitles));
			this.Adapter.InsertCommand.Parameters[71].Value = ((bool)(blnShowAddressOnPayrollLabels));
			this.Adapter.InsertCommand.Parameters[72].Value = ((bool)(blnPayifNoHours));
			// dblHolidayGPPer and dblGrossPayLimit are nullable doubles. A limit of null is stored
			// as NULL, while a limit of 0 is stored as the number 0. Any meaning of "no limit"
			// therefore depends on how readers treat NULL versus 0.
			if ((dblHolidayGPPer.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[73].Value = ((double)(dblHolidayGPPer.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[73].Value = global::System.DBNull.Value;
			}
			if ((dblGrossPayLimit.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[74].Value = ((double)(dblGrossPayLimit.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[74].Value = global::System.DBNull.Value;
			}
			if ((lngTreeViewDisplayOrder.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[75].Value = ((int)(lngTreeViewDisplayOrder.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[75].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[76].Value = ((bool)(blnShowHolidayCredits));
			// The two narrative strings map null to DBNull. Any length limit belongs to the
			// parameter definition or the column, and this method does not trim or check length.
			if ((strRemittersNarrative == null)) {
				this.Adapter.InsertCommand.Parameters[77].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[77].Value = ((string)(strRemittersNarrative));
			}
			if ((strBeneficiaryNarrative == null)) {
				this.Adapter.InsertCommand.Parameters[78].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[78].Value = ((string)(strBeneficiaryNarrative));
			}
			this.Adapter.InsertCommand.Parameters[79].Value = ((bool)(blnPageThrowSections));
			this.Adapter.InsertCommand.Parameters[80].Value = ((bool)(blnSupressSupercededP11));
			this.Adapter.InsertCommand.Parameters[81].Value = ((bool)(blnParallelRun));
			this.Adapter.InsertCommand.Parameters[82].Value = ((bool)(blnBacsReportIncOpenedEmp));
			// dtmGoLiveDate is nullable, unlike the later non-nullable dates from slot 213 onward.
			// So this is one of the few dates a caller can leave as NULL.
			if ((dtmGoLiveDate.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[83].Value = ((System.DateTime)(dtmGoLiveDate.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[83].Value = global::System.DBNull.Value;
			}
			// lngFKTaxDistrict is a plain int between nullable slots, so it is always sent as a
			// number. lngFKSection in slot 100 behaves the same way.
			this.Adapter.InsertCommand.Parameters[84].Value = ((int)(lngFKTaxDistrict));
			if ((strCompanyGLCode == null)) {
				this.Adapter.InsertCommand.Parameters[85].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[85].Value = ((string)(strCompanyGLCode));
			}
			this.Adapter.InsertCommand.Parameters[86].Value = ((bool)(blnDisableHolCreditWarning));
			this.Adapter.InsertCommand.Parameters[87].Value = ((bool)(blnCalcAuditNINetRebate));
			this.Adapter.InsertCommand.Parameters[88].Value = ((bool)(blnSuppressTitleShading));
			this.Adapter.InsertCommand.Parameters[89].Value = ((bool)(blnHolCreditsIncStatPayments));
			// strSenderId, strAuthenicationValue and strP14UniqueID each map null to DBNull
			// separately. Any non-null value, including one with surrounding whitespace, is stored
			// unchanged.
			if ((strSenderId == null)) {
				this.Adapter.InsertCommand.Parameters[90].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[90].Value = ((string)(strSenderId));
			}
			if ((strAuthenicationValue == null)) {
				this.Adapter.InsertCommand.Parameters[91].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[91].Value = ((string)(strAuthenicationValue));
			}
			if ((strP14UniqueID == null)) {
				this.Adapter.InsertCommand.Parameters[92].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[92].Value = ((string)(strP14UniqueID));
			}
			this.Adapter.InsertCommand.Parameters[93].Value = ((bool)(blnEOYAccepted));
			if ((strClientNumber == null)) {
				this.Adapter.InsertCommand.Parameters[94].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[94].Value = ((string)(strClientNumber));
			}
			// lngCompanyIndex, lngAverageHoursPeriod and lngFontSize are nullable ints using the
			// HasValue branch. A font size of null goes to the database as NULL, not as some
			// default size.
			if ((lngCompanyIndex.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[95].Value = ((int)(lngCompanyIndex.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[95].Value = global::System.DBNull.Value;
			}
			if ((lngAverageHoursPeriod.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[96].Value = ((int)(lngAverageHoursPeriod.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[96].Value = global::System.DBNull.Value;
			}
			if ((lngFontSize.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[97].Value = ((int)(lngFontSize.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[97].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[98].Value = ((bool)(blnShowEeCostIRRem));
			this.Adapter.InsertCommand.Parameters[99].Value = ((bool)(blnEmployeePayAdvice));
			this.Adapter.InsertCommand.Parameters[100].Value = ((int)(lngFKSection));
			if ((strEmailAddress == null)) {
				this.Adapter.InsertCommand.Parameters[101].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[101].Value = ((string)(strEmailAddress));
			}
			if ((strAccountOfficeRef == null)) {
				this.Adapter.InsertCommand.Parameters[102].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[102].Value = ((string)(strAccountOfficeRef));
			}
			if ((strAccountOffice == null)) {
				this.Adapter.InsertCommand.Parameters[103].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[103].Value = ((string)(strAccountOffice));
			}
			// strEmailPassword accepts null and stores DBNull. Further down, strEmailLoginPassword
			// in slot 264 rejects null with an exception. The two password-like arguments
			// therefore have opposite null rules, and a caller must not treat them alike.
			if ((strEmailPassword == null)) {
				this.Adapter.InsertCommand.Parameters[104].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[104].Value = ((string)(strEmailPassword));
			}
			// dtmCessationDate is nullable, so an absent cessation date becomes NULL. Leaving this
			// argument out never leads to an exception.
			if ((dtmCessationDate.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[105].Value = ((System.DateTime)(dtmCessationDate.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[105].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[106].Value = ((bool)(blnFBI2Registered));
			this.Adapter.InsertCommand.Parameters[107].Value = ((bool)(blnCHAPSAdviceIndicator));
			if ((strCHAPSPaymentNarrative == null)) {
				this.Adapter.InsertCommand.Parameters[108].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[108].Value = ((string)(strCHAPSPaymentNarrative));
			}
			// Slots 109 to 117 hold correlation IDs, statuses and error texts in groups of three.
			// Each string is checked on its own, so any mix of NULL and non-NULL members within a
			// group is accepted.
			if ((strEOYCorreleationID == null)) {
				this.Adapter.InsertCommand.Parameters[109].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[109].Value = ((string)(strEOYCorreleationID));
			}
			if ((strEOYStatus == null)) {
				this.Adapter.InsertCommand.Parameters[110].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[110].Value = ((string)(strEOYStatus));
			}
			if ((strEOYP35PartCorreleationID == null)) {
				this.Adapter.InsertCommand.Parameters[111].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[111].Value = ((string)(strEOYP35PartCorreleationID));
			}
			if ((strEOYP35PartStatus == null)) {
				this.Adapter.InsertCommand.Parameters[112].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[112].Value = ((string)(strEOYP35PartStatus));
			}
			if ((strEOYP14PartCorreleationID == null)) {
				this.Adapter.InsertCommand.Parameters[113].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[113].Value = ((string)(strEOYP14PartCorreleationID));
			}
			if ((strEOYP14PartStatus == null)) {
				this.Adapter.InsertCommand.Parameters[114].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[114].Value = ((string)(strEOYP14PartStatus));
			}
			if ((strEOYError == null)) {
				this.Adapter.InsertCommand.Parameters[115].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[115].Value = ((string)(strEOYError));
			}
			if ((strEOYP35PartError == null)) {
				this.Adapter.InsertCommand.Parameters[116].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[116].Value = ((string)(strEOYP35PartError));
			}
			if ((strEOYP14PartError == null)) {
				this.Adapter.InsertCommand.Parameters[117].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[117].Value = ((string)(strEOYP14PartError));
			}
			this.Adapter.InsertCommand.Parameters[118].Value = ((bool)(blnYTDIRRem));
			// The five user-defined labels map null to DBNull one by one. A caller passing only
			// strUserDefinedLabel1 stores it, and slots 120 to 123 then become NULL.
			if ((strUserDefinedLabel1 == null)) {
				this.Adapter.InsertCommand.Parameters[119].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[119].Value = ((string)(strUserDefinedLabel1));
			}
			if ((strUserDefinedLabel2 == null)) {
				this.Adapter.InsertCommand.Parameters[120].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[120].Value = ((string)(strUserDefinedLabel2));
			}
			if ((strUserDefinedLabel3 == null)) {
				this.Adapter.InsertCommand.Parameters[121].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[121].Value = ((string)(strUserDefinedLabel3));
			}
			if ((strUserDefinedLabel4 == null)) {
				this.Adapter.InsertCommand.Parameters[122].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[122].Value = ((string)(strUserDefinedLabel4));
			}
			if ((strUserDefinedLabel5 == null)) {
				this.Adapter.InsertCommand.Parameters[123].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[123].Value = ((string)(strUserDefinedLabel5));
			}
			if ((lngFKCompanyExtension.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[124].Value = ((int)(lngFKCompanyExtension.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[124].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[125].Value = ((bool)(blnWindowedOHPZ1));
			if ((strLogoLocation == null)) {
				this.Adapter.InsertCommand.Parameters[126].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[126].Value = ((string)(strLogoLocation));
			}
			// imgLogo is the only byte array. A null reference becomes DBNull, while a non-null
			// array, even one with no elements, is passed as binary data rather than NULL. The
			// array reference itself is stored in the parameter, so changing the array's contents
			// before the command runs would change what is sent.
			if ((imgLogo == null)) {
				this.Adapter.InsertCommand.Parameters[127].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[127].Value = ((byte[])(imgLogo));
			}
			if ((strCoRegNo == null)) {
				this.Adapter.InsertCommand.Parameters[128].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[128].Value = ((string)(strCoRegNo));
			}
			if ((strVATNo == null)) {
				this.Adapter.InsertCommand.Parameters[129].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[129].Value = ((string)(strVATNo));
			}
			if ((strAccountNo == null)) {
				this.Adapter.InsertCommand.Parameters[130].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[130].Value = ((string)(strAccountNo));
			}
			this.Adapter.InsertCommand.Parameters[131].Value = ((bool)(blnPrePrintedStationary));
			this.Adapter.InsertCommand.Parameters[132].Value = ((bool)(blnNonDisclosure));
			// lngNextInvoiceNo is nullable here, while lngInvoiceNumberSeed in slot 300 is a plain
			// int. Both are stored as given, and nothing here ties one to the other.
			if ((lngNextInvoiceNo.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[133].Value = ((int)(lngNextInvoiceNo.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[133].Value = global::System.DBNull.Value;
			}
			if ((strPaymentTerms == null)) {
				this.Adapter.InsertCommand.Parameters[134].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[134].Value = ((string)(strPaymentTerms));
			}
			if ((strInvoiceSchedule == null)) {
				this.Adapter.InsertCommand.Parameters[135].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[135].Value = ((string)(strInvoiceSchedule));
			}
			if ((strInvoiceTemplate == null)) {
				this.Adapter.InsertCommand.Parameters[136].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[136].Value = ((string)(strInvoiceTemplate));
			}
			if ((lngInvoiceLines.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[137].Value = ((int)(lngInvoiceLines.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[137].Value = global::System.DBNull.Value;
			}
			// From slot 138 to slot 160, invoice cell strings and related values each map null to
			// DBNull, with the nullable lngInvoiceDetailStartRow mixed in at slot 157. The cell
			// strings are stored as text without parsing, so a malformed cell reference is only
			// found by whatever reads it later.
			if ((strInvCellEmployeeNo == null)) {
				this.Adapter.InsertCommand.Parameters[138].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[138].Value = ((string)(strInvCellEmployeeNo));
			}
			if ((strInvCellEmployeeName == null)) {
				this.Adapter.InsertCommand.Parameters[139].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[139].Value = ((string)(strInvCellEmployeeName));
			}
			if ((strInvCellPosition == null)) {
				this.Adapter.InsertCommand.Parameters[140].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[140].Value = ((string)(strInvCellPosition));
			}
			if ((strInvCellDescription == null)) {
				this.Adapter.InsertCommand.Parameters[141].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[141].Value = ((string)(strInvCellDescription));
			}
			if ((strInvCellRate == null)) {
				this.Adapter.InsertCommand.Parameters[142].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[142].Value = ((string)(strInvCellRate));
			}
			if ((strInvCellHours == null)) {
				this.Adapter.InsertCommand.Parameters[143].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[143].Value = ((string)(strInvCellHours));
			}
			if ((strInvCellValue == null)) {
				this.Adapter.InsertCommand.Parameters[144].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[144].Value = ((string)(strInvCellValue));
			}
			if ((strInvCellReference == null)) {
				this.Adapter.InsertCommand.Parameters[145].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[145].Value = ((string)(strInvCellReference));
			}
			if ((strInvCellCoRegNo == null)) {
				this.Adapter.InsertCommand.Parameters[146].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[146].Value = ((string)(strInvCellCoRegNo));
			}
			if ((strInvCellVATNo == null)) {
				this.Adapter.InsertCommand.Parameters[147].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[147].Value = ((string)(strInvCellVATNo));
			}
			if ((strInvCellInvoiceNo == null)) {
				this.Adapter.InsertCommand.Parameters[148].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[148].Value = ((string)(strInvCellInvoiceNo));
			}
			if ((strInvCellInvoiceDate == null)) {
				this.Adapter.InsertCommand.Parameters[149].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[149].Value = ((string)(strInvCellInvoiceDate));
			}
			if ((strInvCellPONumber == null)) {
				this.Adapter.InsertCommand.Parameters[150].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[150].Value = ((string)(strInvCellPONumber));
			}
			if ((strInvCellAccountNo == null)) {
				this.Adapter.InsertCommand.Parameters[151].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[151].Value = ((string)(strInvCellAccountNo));
			}
			if ((strInvCellPaymentTerms == null)) {
				this.Adapter.InsertCommand.Parameters[152].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[152].Value = ((string)(strInvCellPaymentTerms));
			}
			if ((strInvCellLogo == null)) {
				this.Adapter.InsertCommand.Parameters[153].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[153].Value = ((string)(strInvCellLogo));
			}
			if ((strInvCellTotalNet == null)) {
				this.Adapter.InsertCommand.Parameters[154].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[154].Value = ((string)(strInvCellTotalNet));
			}
			if ((strInvCellTotalVAT == null)) {
				this.Adapter.InsertCommand.Parameters[155].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[155].Value = ((string)(strInvCellTotalVAT));
			}
			if ((strInvCellInvoiceTotal == null)) {
				this.Adapter.InsertCommand.Parameters[156].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[156].Value = ((string)(strInvCellInvoiceTotal));
			}
			if ((lngInvoiceDetailStartRow.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[157].Value = ((int)(lngInvoiceDetailStartRow.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[157].Value = global::System.DBNull.Value;
			}
			if ((strInvCellInvoiceHeading == null)) {
				this.Adapter.InsertCommand.Parameters[158].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[158].Value = ((string)(strInvCellInvoiceHeading));
			}
			if ((strInvoiceFolder == null)) {
				this.Adapter.InsertCommand.Parameters[159].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[159].Value = ((string)(strInvoiceFolder));
			}
			if ((strInvCellCustomerAddress == null)) {
				this.Adapter.InsertCommand.Parameters[160].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[160].Value = ((string)(strInvCellCustomerAddress));
			}
			this.Adapter.InsertCommand.Parameters[161].Value = ((bool)(blnSuppressTreeView));
			if ((strSubmissionSerialNo == null)) {
				this.Adapter.InsertCommand.Parameters[162].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[162].Value = ((string)(strSubmissionSerialNo));
			}
			// lngCompanyBacsNo, lngGALRALIACompanyDatabaseID and lngBasicPayAdjustment are
			// nullable ints. lngBacsPaymentType in slot 170 is a plain int and always receives a
			// number.
			if ((lngCompanyBacsNo.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[163].Value = ((int)(lngCompanyBacsNo.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[163].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[164].Value = ((bool)(blnShowERNI));
			this.Adapter.InsertCommand.Parameters[165].Value = ((bool)(blnAllowHolAccRelease));
			if ((strTemplateRef == null)) {
				this.Adapter.InsertCommand.Parameters[166].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[166].Value = ((string)(strTemplateRef));
			}
			if ((lngGALRALIACompanyDatabaseID.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[167].Value = ((int)(lngGALRALIACompanyDatabaseID.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[167].Value = global::System.DBNull.Value;
			}
			if ((lngBasicPayAdjustment.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[168].Value = ((int)(lngBasicPayAdjustment.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[168].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[169].Value = ((bool)(blnThreePartP45Stat));
			this.Adapter.InsertCommand.Parameters[170].Value = ((int)(lngBacsPaymentType));
			this.Adapter.InsertCommand.Parameters[171].Value = ((bool)(blnExcludeOnHold));
			this.Adapter.InsertCommand.Parameters[172].Value = ((bool)(blnShowErsNIEarnOnCalcAudit));
			this.Adapter.InsertCommand.Parameters[173].Value = ((bool)(blnPrintBoxesOnMasterMailer));
			this.Adapter.InsertCommand.Parameters[174].Value = ((bool)(blnBankOfAmericaFormat));
			// strCMECReference and strAPACSBACSNumber map null to DBNull. The flags around them
			// are unconditional.
			if ((strCMECReference == null)) {
				this.Adapter.InsertCommand.Parameters[175].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[175].Value = ((string)(strCMECReference));
			}
			this.Adapter.InsertCommand.Parameters[176].Value = ((bool)(blnDEOFormat));
			this.Adapter.InsertCommand.Parameters[177].Value = ((bool)(blnEncryptemail));
			this.Adapter.InsertCommand.Parameters[178].Value = ((bool)(blnSuppressAddressOPHZ));
			if ((strAPACSBACSNumber == null)) {
				this.Adapter.InsertCommand.Parameters[179].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[179].Value = ((string)(strAPACSBACSNumber));
			}
			if ((strAutoReportsFolder == null)) {
				this.Adapter.InsertCommand.Parameters[180].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[180].Value = ((string)(strAutoReportsFolder));
			}
			this.Adapter.InsertCommand.Parameters[181].Value = ((bool)(blnEmailPayslipToEmp));
			if ((strPayFreqMigrated == null)) {
				this.Adapter.InsertCommand.Parameters[182].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[182].Value = ((string)(strPayFreqMigrated));
			}
			// blnSalaried is the only nullable bool, so slot 183 can hold three states. True and
			// false are stored as bits, and null is stored as NULL. Every other bool slot has only
			// two states.
			if ((blnSalaried.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[183].Value = ((bool)(blnSalaried.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[183].Value = global::System.DBNull.Value;
			}
			if ((lngTargetPK.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[184].Value = ((int)(lngTargetPK.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[184].Value = global::System.DBNull.Value;
			}
			this.Adapter.InsertCommand.Parameters[185].Value = ((bool)(blnRTIEnabled));
			this.Adapter.InsertCommand.Parameters[186].Value = ((bool)(blnBACSTELIP));
			this.Adapter.InsertCommand.Parameters[187].Value = ((int)(lngFKRTILog));
			this.Adapter.InsertCommand.Parameters[188].Value = ((bool)(blnRTIOnboarded));
			this.Adapter.InsertCommand.Parameters[189].Value = ((bool)(blnFinalSubmissionSubmitted));
			this.Adapter.InsertCommand.Parameters[190].Value = ((bool)(blnIrregularPayment));
			// strNormalHoursWorked is the first of twenty strings that throw on null instead of
			// storing DBNull. When this throws, slots 0 to 190 already hold the new values on the
			// shared command, but nothing has been executed and the connection has not been
			// touched. Every successful call rewrites all 318 slots, so values left behind by a
			// failed call do not reach a later insert.
			if ((strNormalHoursWorked == null)) {
				throw new global::System.ArgumentNullException("strNormalHoursWorked");
			}
			else {
				this.Adapter.InsertCommand.Parameters[191].Value = ((string)(strNormalHoursWorked));
			}
			this.Adapter.InsertCommand.Parameters[192].Value = ((bool)(blnHolidayHours));
			// From here on, many numeric and date arguments are non-nullable. dblHolsAllowance,
			// dblPayRate and dblStdHours are always sent as numbers, and a caller with no value
			// has only 0.0 to send.
			this.Adapter.InsertCommand.Parameters[193].Value = ((double)(dblHolsAllowance));
			this.Adapter.InsertCommand.Parameters[194].Value = ((int)(lngFKLUPaymentMethod));
			this.Adapter.InsertCommand.Parameters[195].Value = ((double)(dblPayRate));
			this.Adapter.InsertCommand.Parameters[196].Value = ((double)(dblStdHours));
			this.Adapter.InsertCommand.Parameters[197].Value = ((int)(lngFKLUPensionSchemeType));
			this.Adapter.InsertCommand.Parameters[198].Value = ((int)(lngFKLUNICode));
			this.Adapter.InsertCommand.Parameters[199].Value = ((int)(lngFKPensionFund));
			if ((strFaxNumber == null)) {
				this.Adapter.InsertCommand.Parameters[200].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[200].Value = ((string)(strFaxNumber));
			}
			if ((strWebsite == null)) {
				this.Adapter.InsertCommand.Parameters[201].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[201].Value = ((string)(strWebsite));
			}
			this.Adapter.InsertCommand.Parameters[202].Value = ((bool)(blnHMRCPaymentQuarterly));
			if ((strWorkTimes == null)) {
				this.Adapter.InsertCommand.Parameters[203].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[203].Value = ((string)(strWorkTimes));
			}
			if ((strQuarterlyRptText == null)) {
				this.Adapter.InsertCommand.Parameters[204].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[204].Value = ((string)(strQuarterlyRptText));
			}
			if ((strQuartRptModified == null)) {
				this.Adapter.InsertCommand.Parameters[205].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[205].Value = ((string)(strQuartRptModified));
			}
			if ((strSignature == null)) {
				this.Adapter.InsertCommand.Parameters[206].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[206].Value = ((string)(strSignature));
			}
			this.Adapter.InsertCommand.Parameters[207].Value = ((bool)(blnPayDirect));
			if ((dblTotalDue.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[208].Value = ((double)(dblTotalDue.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[208].Value = global::System.DBNull.Value;
			}
			if ((dblEOYTotalSSPRecovery.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[209].Value = ((double)(dblEOYTotalSSPRecovery.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[209].Value = global::System.DBNull.Value;
			}
			if ((strFooter == null)) {
				this.Adapter.InsertCommand.Parameters[210].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[210].Value = ((string)(strFooter));
			}
			// lngFKContactBureau is a plain int, unlike the nullable lngFKContact in slot 3. So
			// this contact reference can never be stored as NULL through this method.
			this.Adapter.InsertCommand.Parameters[211].Value = ((int)(lngFKContactBureau));
			this.Adapter.InsertCommand.Parameters[212].Value = ((bool)(blnTotalLinesOnUmbrella));
			// dtmDutyStart and dtmDBPasingEnd are non-nullable DateTime values with no DBNull
			// path. A caller that passes default(DateTime) sends that value as it is, and whether
			// the column accepts it is settled by the database.
			this.Adapter.InsertCommand.Parameters[213].Value = ((System.DateTime)(dtmDutyStart));
			this.Adapter.InsertCommand.Parameters[214].Value = ((System.DateTime)(dtmDBPasingEnd));
			// The four postponement counts are sent as given. No check keeps them non-negative or
			// limits their size.
			this.Adapter.InsertCommand.Parameters[215].Value = ((int)(lngWeeklyPostponement));
			this.Adapter.InsertCommand.Parameters[216].Value = ((int)(lngTwoWeeklyPostponement));
			this.Adapter.InsertCommand.Parameters[217].Value = ((int)(lngFourWeeklyPostponement));
			this.Adapter.InsertCommand.Parameters[218].Value = ((int)(lngMonthlyPostponement));
			// lngEASNumberOfParts and strEASUniquePartID are nullable and independent, so a part
			// ID can be stored with a NULL part count or the other way round.
			if ((lngEASNumberOfParts.HasValue == true)) {
				this.Adapter.InsertCommand.Parameters[219].Value = ((int)(lngEASNumberOfParts.Value));
			}
			else {
				this.Adapter.InsertCommand.Parameters[219].Value = global::System.DBNull.Value;
			}
			if ((strEASUniquePartID == null)) {
				this.Adapter.InsertCommand.Parameters[220].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[220].Value = ((string)(strEASUniquePartID));
			}
			// dtmEPSInactivityDate is non-nullable, so an inactivity date is always sent. The two
			// ints after it, lngAnnualTaxMonth and lngHMRCPayment, are not checked against any
			// range; a month of 13 goes through unchanged.
			this.Adapter.InsertCommand.Parameters[221].Value = ((System.DateTime)(dtmEPSInactivityDate));
			this.Adapter.InsertCommand.Parameters[222].Value = ((int)(lngAnnualTaxMonth));
			this.Adapter.InsertCommand.Parameters[223].Value = ((int)(lngHMRCPayment));
			this.Adapter.InsertCommand.Parameters[224].Value = ((bool)(blnSplitPAYEScheme));
			this.Adapter.InsertCommand.Parameters[225].Value = ((bool)(blnOnePageCalcAuditReport));
			this.Adapter.InsertCommand.Parameters[226].Value = ((bool)(blnForiegnTaxDeduction));
			this.Adapter.InsertCommand.Parameters[227].Value = ((int)(lngFKAdditionDeductionForiegnTax));
			this.Adapter.InsertCommand.Parameters[228].Value = ((bool)(blnAllowTalmevikToAssessWorkers));
			this.Adapter.InsertCommand.Parameters[229].Value = ((int)(lngFKAEPensionSchemeType));
			this.Adapter.InsertCommand.Parameters[230].Value = ((System.DateTime)(dtmThreeYearAnniversary));
			this.Adapter.InsertCommand.Parameters[231].Value = ((bool)(blnStagingAssesmentRun));
			this.Adapter.InsertCommand.Parameters[232].Value = ((int)(lngEmploymentAllowance));
			// strCOTAXUTR and strSAUTR must both be non-null, and the checks run in argument
			// order. If both are null, only strCOTAXUTR is named in the exception. A caller fixing
			// one missing value may then hit the next check on its retry.
			if ((strCOTAXUTR == null)) {
				throw new global::System.ArgumentNullException("strCOTAXUTR");
			}
			else {
				this.Adapter.InsertCommand.Parameters[233].Value = ((string)(strCOTAXUTR));
			}
			if ((strSAUTR == null)) {
				throw new global::System.ArgumentNullException("strSAUTR");
			}
			else {
				this.Adapter.InsertCommand.Parameters[234].Value = ((string)(strSAUTR));
			}
			// lngFKBankAccountHMRC is a plain int, so it is always sent as a number even when
			// blnUseBankForHMRCREpayments is false. No link between the two is enforced.
			this.Adapter.InsertCommand.Parameters[235].Value = ((int)(lngFKBankAccountHMRC));
			this.Adapter.InsertCommand.Parameters[236].Value = ((bool)(blnUseBankForHMRCREpayments));
			this.Adapter.InsertCommand.Parameters[237].Value = ((bool)(blnBankAccountDetailsSentToHMRC));
			// dtmEmpAllowSubmissionDate and dtmDelayAssessmentDate in slot 245 are non-nullable,
			// so callers must supply a date even when the related flags are false.
			this.Adapter.InsertCommand.Parameters[238].Value = ((System.DateTime)(dtmEmpAllowSubmissionDate));
			this.Adapter.InsertCommand.Parameters[239].Value = ((bool)(blnMicroEmployerTempRelaxation));
			this.Adapter.InsertCommand.Parameters[240].Value = ((bool)(blnPostponeAssessonStaging));
			this.Adapter.InsertCommand.Parameters[241].Value = ((bool)(blnPostponeNewEmployees));
			this.Adapter.InsertCommand.Parameters[242].Value = ((bool)(blnEnableEJPostponement));
			this.Adapter.InsertCommand.Parameters[243].Value = ((bool)(blnPRPalignedToTaxperiod));
			this.Adapter.InsertCommand.Parameters[244].Value = ((bool)(blnProRataAgreement));
			this.Adapter.InsertCommand.Parameters[245].Value = ((System.DateTime)(dtmDelayAssessmentDate));
			// Slots 246 to 255 are ten plain postponement ints for new employees and for the EJ
			// group, written in the order weekly, two-weekly, four-weekly, monthly, then the "all"
			// value. Swapping two arguments of the same type compiles cleanly but stores the
			// numbers in the wrong columns.
			this.Adapter.InsertCommand.Parameters[246].Value = ((int)(lngWeeklyPostponementNewEmp));
			this.Adapter.InsertCommand.Parameters[247].Value = ((int)(lngTwoWeeklyPostponementNewEmp));
			this.Adapter.InsertCommand.Parameters[248].Value = ((int)(lngFourWeeklyPostponementNewEmp));
			this.Adapter.InsertCommand.Parameters[249].Value = ((int)(lngMonthlyPostponementNewEmp));
			this.Adapter.InsertCommand.Parameters[250].Value = ((int)(lngPostponeAllNewEmps));
			this.Adapter.InsertCommand.Parameters[251].Value = ((int)(lngWeeklyPostponementEJ));
			this.Adapter.InsertCommand.Parameters[252].Value = ((int)(lngTwoWeeklyPostponementEJ));
			this.Adapter.InsertCommand.Parameters[253].Value = ((int)(lngFourWeeklyPostponementEJ));
			this.Adapter.InsertCommand.Parameters[254].Value = ((int)(lngMonthlyPostponementEJ));
			this.Adapter.InsertCommand.Parameters[255].Value = ((int)(lngPostponeAllEJs));
			this.Adapter.InsertCommand.Parameters[256].Value = ((bool)(blnDefineOwnPostponementOnStaging));
			this.Adapter.InsertCommand.Parameters[257].Value = ((bool)(blnWholeMonthPostponementOnNewEmp));
			this.Adapter.InsertCommand.Parameters[258].Value = ((bool)(blnWholeMonthPostponementOnEJ));
			this.Adapter.InsertCommand.Parameters[259].Value = ((int)(lngEffectiveDateOption));
			this.Adapter.InsertCommand.Parameters[260].Value = ((int)(lngEmailDeliveryMethodEnum));
			// strEmailSmtpServer, strEmailLoginName, strEmailLoginPassword and strEmailSenderName
			// must all be non-null even when no SMTP delivery is used. lngEmailSmtpPortNo between
			// them is a plain int, sent with no range check.
			if ((strEmailSmtpServer == null)) {
				throw new global::System.ArgumentNullException("strEmailSmtpServer");
			}
			else {
				this.Adapter.InsertCommand.Parameters[261].Value = ((string)(strEmailSmtpServer));
			}
			this.Adapter.InsertCommand.Parameters[262].Value = ((int)(lngEmailSmtpPortNo));
			if ((strEmailLoginName == null)) {
				throw new global::System.ArgumentNullException("strEmailLoginName");
			}
			else {
				this.Adapter.InsertCommand.Parameters[263].Value = ((string)(strEmailLoginName));
			}
			if ((strEmailLoginPassword == null)) {
				throw new global::System.ArgumentNullException("strEmailLoginPassword");
			}
			else {
				this.Adapter.InsertCommand.Parameters[264].Value = ((string)(strEmailLoginPassword));
			}
			if ((strEmailSenderName == null)) {
				throw new global::System.ArgumentNullException("strEmailSenderName");
			}
			else {
				this.Adapter.InsertCommand.Parameters[265].Value = ((string)(strEmailSenderName));
			}
			// dblBFEmpAllowance is a plain double, so it is always stored as a number.
			// lngEASetAndEPSSubmittedPeriod and blnEmailSmtpSSL that follow are unconditional as
			// well.
			this.Adapter.InsertCommand.Parameters[266].Value = ((double)(dblBFEmpAllowance));
			this.Adapter.InsertCommand.Parameters[267].Value = ((int)(lngEASetAndEPSSubmittedPeriod));
			this.Adapter.InsertCommand.Parameters[268].Value = ((bool)(blnEmailSmtpSSL));
			// strEmailSenderAddress is required. Its format is not checked, so any non-null string
			// is accepted.
			if ((strEmailSenderAddress == null)) {
				throw new global::System.ArgumentNullException("strEmailSenderAddress");
			}
			else {
				this.Adapter.InsertCommand.Parameters[269].Value = ((string)(strEmailSenderAddress));
			}
			this.Adapter.InsertCommand.Parameters[270].Value = ((System.DateTime)(dtmLastDateOfReportedInactivity));
			// strEmailSubject and strEmailMessage accept null. strCompanyEmailSubject and
			// strCompanyEmailMessage in slots 283 and 284 throw on null. Callers must supply the
			// company pair even when they leave the plain pair unset.
			if ((strEmailSubject == null)) {
				this.Adapter.InsertCommand.Parameters[271].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[271].Value = ((string)(strEmailSubject));
			}
			if ((strEmailMessage == null)) {
				this.Adapter.InsertCommand.Parameters[272].Value = global::System.DBNull.Value;
			}
			else {
				this.Adapter.InsertCommand.Parameters[272].Value = ((string)(strEmailMessage));
			}
			// Portal status, key and row status are plain ints. Any int is accepted, whether or
			// not it matches a known enumeration member.
			this.Adapter.InsertCommand.Parameters[273].Value = ((int)(lngenmPortalStatus));
			this.Adapter.InsertCommand.Parameters[274].Value = ((int)(lngWPKCompany));
			this.Adapter.InsertCommand.Parameters[275].Value = ((int)(lngenmPortalRowStatus));
			this.Adapter.InsertCommand.Parameters[276].Value = ((int)(lngEABroughtForwardPeriod));
			// The six progress flags are stored as given. Nothing here requires them to be set in
			// sequence; for instance, blnAEDeclarationOfComplianceSubmitted may be true while
			// blnAEActionPlanCreated is false.
			this.Adapter.InsertCommand.Parameters[277].Value = ((bool)(blnAEActionPlanCreated));
			this.Adapter.InsertCommand.Parameters[278].Value = ((bool)(blnAECostAnalysisProduced));
			this.Adapter.InsertCommand.Parameters[279].Value = ((bool)(blnAEEmployerDataVerified));
			this.Adapter.InsertCommand.Parameters[280].Value = ((bool)(blnAEDeclarationOfComplianceSubmitted));
			this.Adapter.InsertCommand.Parameters[281].Value = ((bool)(blnTalmevikToSubmitAEComms));
			this.Adapter.InsertCommand.Parameters[282].Value = ((bool)(blnTalmevikToProduceAELetters));
			if ((strCompanyEmailSubject == null)) {
				throw new global::System.ArgumentNullException("strCompanyEmailSubject");
			}
			else {
				this.Adapter.InsertCommand.Parameters[283].Value = ((string)(strCompanyEmailSubject));
			}
			if ((strCompanyEmailMessage == null)) {
				throw new global::System.ArgumentNullException("strCompanyEmailMessage");
			}
			else {
				this.Adapter.InsertCommand.Parameters[284].Value = ((string)(strCompanyEmailMessage));
			}
			this.Adapter.InsertCommand.Parameters[285].Value = ((bool)(blnNestRetrieveCurrentSetupDetails));
			// These four ints hold a monthly payslip date setting as a day of month, a week in
			// month and a day of week. No check rejects a day of 0 or 32, or a mix of day-of-month
			// and week-based settings.
			this.Adapter.InsertCommand.Parameters[286].Value = ((int)(lngenmMonthlyPayslipDateSetting));
			this.Adapter.InsertCommand.Parameters[287].Value = ((int)(lngDayOfMonth));
			this.Adapter.InsertCommand.Parameters[288].Value = ((int)(lngenmWeekInMonth));
			this.Adapter.InsertCommand.Parameters[289].Value = ((int)(lngenmDayOfWeek));
			// strAutoEnrolmentNotes is required. Callers that have no notes must still pass a
			// non-null string.
			if ((strAutoEnrolmentNotes == null)) {
				throw new global::System.ArgumentNullException("strAutoEnrolmentNotes");
			}
			else {
				this.Adapter.InsertCommand.Parameters[290].Value = ((string)(strAutoEnrolmentNotes));
			}
			// dtmNextThreeYearAnniversary and dtmThreeYearAnniversary in slot 230 are separate
			// non-nullable dates. This method does not derive one from the other.
			this.Adapter.InsertCommand.Parameters[291].Value = ((System.DateTime)(dtmNextThreeYearAnniversary));
			this.Adapter.InsertCommand.Parameters[292].Value = ((int)(lngFKLUInvoiceFrequency));
			this.Adapter.InsertCommand.Parameters[293].Value = ((int)(lngenmInvoiceMethod));
			// lngInvoiceDueDays is sent as given. A negative number of days is not rejected here.
			this.Adapter.InsertCommand.Parameters[294].Value = ((int)(lngInvoiceDueDays));
			this.Adapter.InsertCommand.Parameters[295].Value = ((int)(lngenmAutoChaseLevel));
			this.Adapter.InsertCommand.Parameters[296].Value = ((bool)(blnVATApplicable));
			this.Adapter.InsertCommand.Parameters[297].Value = ((bool)(blnEnableInvoicing));
			// strInvoicePrefix and strInvoiceSuffix are both required. This method does not
			// combine them with lngInvoiceNumberSeed; each goes to its own slot.
			if ((strInvoicePrefix == null)) {
				throw new global::System.ArgumentNullException("strInvoicePrefix");
			}
			else {
				this.Adapter.InsertCommand.Parameters[298].Value = ((string)(strInvoicePrefix));
			}
			if ((strInvoiceSuffix == null)) {
				throw new global::System.ArgumentNullException("strInvoiceSuffix");
			}
			else {
				this.Adapter.InsertCommand.Parameters[299].Value = ((string)(strInvoiceSuffix));
			}
			this.Adapter.InsertCommand.Parameters[300].Value = ((int)(lngInvoiceNumberSeed));
			this.Adapter.InsertCommand.Parameters[301].Value = ((int)(lngenmPayPeriodPRPType));
			// The four letter arguments must each be non-null. They are checked in order, so the
			// first null one, starting with strAutoEnrolmentLetter, ends the method before any
			// later slot is written.
			if ((strAutoEnrolmentLetter == null)) {
				throw new global::System.ArgumentNullException("strAutoEnrolmentLetter");
			}
			else {
				this.Adapter.InsertCommand.Parameters[302].Value = ((string)(strAutoEnrolmentLetter));
			}
			if ((strAutoEnrolmentInsert == null)) {
				throw new global::System.ArgumentNullException("strAutoEnrolmentInsert");
			}
			else {
				this.Adapter.InsertCommand.Parameters[303].Value = ((string)(strAutoEnrolmentInsert));
			}
			if ((strNonEnrolmentLetter == null)) {
				throw new global::System.ArgumentNullException("strNonEnrolmentLetter");
			}
			else {
				this.Adapter.InsertCommand.Parameters[304].Value = ((string)(strNonEnrolmentLetter));
			}
			if ((strPostponementLetter == null)) {
				throw new global::System.ArgumentNullException("strPostponementLetter");
			}
			else {
				this.Adapter.InsertCommand.Parameters[305].Value = ((string)(strPostponementLetter));
			}
			// Both dates are non-nullable, so a provider sync time and a re-enrolment date must
			// always be supplied.
			this.Adapter.InsertCommand.Parameters[306].Value = ((System.DateTime)(dtmLastSyncedWithPensionProvider));
			this.Adapter.InsertCommand.Parameters[307].Value = ((System.DateTime)(dtmReEnrolmentDate));
			// strCompaniesHouseNumber and strMiraRexLetterCode are required strings, stored
			// without any format check.
			if ((strCompaniesHouseNumber == null)) {
				throw new global::System.ArgumentNullException("strCompaniesHouseNumber");
			}
			else {
				this.Adapter.InsertCommand.Parameters[308].Value = ((string)(strCompaniesHouseNumber));
			}
			if ((strMiraRexLetterCode == null)) {
				throw new global::System.ArgumentNullException("strMiraRexLetterCode");
			}
			else {
				this.Adapter.InsertCommand.Parameters[309].Value = ((string)(strMiraRexLetterCode));
			}
			this.Adapter.InsertCommand.Parameters[310].Value = ((bool)(blnCompanyAutoEnrolmentSettingsSelected));
			this.Adapter.InsertCommand.Parameters[311].Value = ((bool)(blnQualifyingEarningsConfigured));
			this.Adapter.InsertCommand.Parameters[312].Value = ((int)(lngenmNetToGrossPensionOperation));
			// strAccountingReference is the last required string. If it passes, every slot from 0
			// to 313 has been written and only four numeric slots remain.
			if ((strAccountingReference == null)) {
				throw new global::System.ArgumentNullException("strAccountingReference");
			}
			else {
				this.Adapter.InsertCommand.Parameters[313].Value = ((string)(strAccountingReference));
			}
			this.Adapter.InsertCommand.Parameters[314].Value = ((int)(lngenmBillingModel));
			// This is the only 64-bit argument. Its full long value is stored, with no narrowing
			// to int.
			this.Adapter.InsertCommand.Parameters[315].Value = ((long)(lngWFKPortalRegistration));
			this.Adapter.InsertCommand.Parameters[316].Value = ((double)(dblInvoiceDiscountAmount));
			this.Adapter.InsertCommand.Parameters[317].Value = ((int)(lngenmPortalSynchronisation));
			// The state is captured before any change, so the finally block can restore the
			// connection to how the caller left it.
			global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
			// The test masks the Open flag instead of comparing for equality. Closed is 0, so 0 &
			// 1 gives 0 and the connection is opened. Open is 1, so 1 & 1 gives 1 and nothing is
			// done. Broken is 16, so 16 & 1 gives 0 and an Open is attempted.
			if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
						!= global::System.Data.ConnectionState.Open)) {
				// This Open runs before the try block. If it throws, the finally block never runs,
				// and the connection stays in whatever state the failed Open left it.
				this.Adapter.InsertCommand.Connection.Open();
			}
			// The variable is declared outside the try so that it can be returned after the
			// finally block has run.
			int returnValue;
			try {
				// The command runs only after all 318 slots are set. Its return value is the count
				// that ExecuteNonQuery reports, and any database error leaves the method through
				// the finally block.
				returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
			}
			finally {
				// Only a connection that was Closed before the call is closed here, and this
				// happens whether execution succeeded or threw. If the connection was already
				// Open, it stays open for the caller. If it was Broken before the call, it is not
				// closed here even though an Open was attempted.
				if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
					this.Adapter.InsertCommand.Connection.Close();
				}
			}
			// The count is returned unchanged, so callers decide for themselves what a result
			// other than one affected row means.
			return returnValue;
		}
	}
}
#pragma warning restore 1591
