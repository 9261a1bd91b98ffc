' Routes a request for one kind of entity to a matching copy routine that moves the rows of an
' ADODB recordset into a collection object supplied by the caller. The entity-type string is
' lowercased and compared against a fixed set of labels. A match calls that entity's dedicated
' routine, and any other string falls back to a generic copy that takes all fields. On success the
' caller's recordset variable is cleared; on failure control jumps to a handler that adjusts the
' error's Source and raises it again. With Option Strict Off, implicit narrowing and late binding
' are allowed, so a mismatch between the Object-typed collection and what a routine expects
' appears only at run time.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System

Partial Public Class clsQTACBL

	''' <summary>
	''' Fills rcolEntities with the rows of rstTorteTec, using the copy routine chosen by
	''' vstrEntityType. The Boolean returned is whatever that routine returns; this function never
	''' returns False itself. Any runtime error is raised again to the caller rather than turned
	''' into a False result, so callers must handle exceptions as well as a False return.
	''' </summary>
	Public Function ReturnCollectionOfEntities(ByVal vstrEntityType As String, ByRef rstTorteTec As ADODB.Recordset, ByRef rcolEntities As Object) As Boolean
		'----------------------------------------------------------------------
		'Purpose:	 	reconcacts to a passed TorteTec recordset of a particular entity and copies the data into a passed
		'				collection
		'Inputs:  		The entity type (eg employee) - TorteTec file to be processed (eg employee.dbf)
		'                Reference to the recordset that data is to be returned from
		'Returns:		True for success, false for failure
		'----------------------------------------------------------------------
		On Error GoTo HandleErr
		' Lowercasing the input makes the match case-insensitive, so "Employee", "EMPLOYEE" and
		' "employee" all reach the same routine. For that to work every Case label must be written
		' in lowercase, because a label containing a capital letter could never equal an LCase
		' result. Surrounding spaces are not trimmed, so " employee" matches nothing and goes to
		' Case Else.
		Select Case LCase(vstrEntityType)
            ' Every named case follows this pattern. It passes the recordset and the collection
            ' straight through and assigns that routine's Boolean as this function's result. No
            ' further check is made, so success or failure is entirely the called routine's
            ' decision.
            Case "additiondeduction" : ReturnCollectionOfEntities = CopyRstToCollForAdditionDeduction(rstTorteTec, rcolEntities)
            Case "aecontact" : ReturnCollectionOfEntities = CopyRstToCollForAEContact(rstTorteTec, rcolEntities)
            Case "aegroup" : ReturnCollectionOfEntities = CopyRstToCollForAEGroup(rstTorteTec, rcolEntities)
            Case "audit" : ReturnCollectionOfEntities = CopyRstToCollForAudit(rstTorteTec, rcolEntities)
            Case "automatedreport" : ReturnCollectionOfEntities = CopyRstToCollForAutomatedReport(rstTorteTec, rcolEntities)
            Case "autoenrolhistory" : ReturnCollectionOfEntities = CopyRstToCollForAutoEnrolHistory(rstTorteTec, rcolEntities)
            Case "averageweeklyearnings" : ReturnCollectionOfEntities = CopyRstToCollForAverageWeeklyEarnings(rstTorteTec, rcolEntities)
            Case "bankaccount" : ReturnCollectionOfEntities = CopyRstToCollForBankAccount(rstTorteTec, rcolEntities)
            Case "batchnumber" : ReturnCollectionOfEntities = CopyRstToCollForBatchNumber(rstTorteTec, rcolEntities)
            Case "beneficiary" : ReturnCollectionOfEntities = CopyRstToCollForBeneficiary(rstTorteTec, rcolEntities)
            Case "beneficiarytype" : ReturnCollectionOfEntities = CopyRstToCollForBeneficiaryType(rstTorteTec, rcolEntities)
            Case "billingrate" : ReturnCollectionOfEntities = CopyRstToCollForBillingRate(rstTorteTec, rcolEntities)
            Case "cismonthlyreturn" : ReturnCollectionOfEntities = CopyRstToCollForCISMonthlyReturn(rstTorteTec, rcolEntities)
            ' Select Case compares whole strings, not prefixes. "company" therefore matches only
            ' the exact word "company", while "companyweek" or "companyindex" go to their own
            ' labels below. Because no label equals another, the order of the labels does not
            ' change which routine runs.
            Case "company" : ReturnCollectionOfEntities = CopyRstToCollForCompany(rstTorteTec, rcolEntities)
            Case "companyaeletters" : ReturnCollectionOfEntities = CopyRstToCollForCompanyAELetters(rstTorteTec, rcolEntities)
            Case "companyautomatedreport" : ReturnCollectionOfEntities = CopyRstToCollForCompanyAutomatedReport(rstTorteTec, rcolEntities)
            Case "companyextension" : ReturnCollectionOfEntities = CopyRstToCollForCompanyExtension(rstTorteTec, rcolEntities)
            Case "companyfourweek" : ReturnCollectionOfEntities = CopyRstToCollForCompanyFourWeek(rstTorteTec, rcolEntities)
            Case "companyindex" : ReturnCollectionOfEntities = CopyRstToCollForCompanyIndex(rstTorteTec, rcolEntities)
            Case "companylink" : ReturnCollectionOfEntities = CopyRstToCollForCompanyLink(rstTorteTec, rcolEntities)
            Case "companymonth" : ReturnCollectionOfEntities = CopyRstToCollForCompanyMonth(rstTorteTec, rcolEntities)
            Case "companystandardgl" : ReturnCollectionOfEntities = CopyRstToCollForCompanyStandardGL(rstTorteTec, rcolEntities)
            Case "companytwoweek" : ReturnCollectionOfEntities = CopyRstToCollForCompanyTwoWeek(rstTorteTec, rcolEntities)
            Case "companyweek" : ReturnCollectionOfEntities = CopyRstToCollForCompanyWeek(rstTorteTec, rcolEntities)
            Case "configuration" : ReturnCollectionOfEntities = CopyRstToCollForConfiguration(rstTorteTec, rcolEntities)
            Case "contact" : ReturnCollectionOfEntities = CopyRstToCollForContact(rstTorteTec, rcolEntities)
            Case "credential" : ReturnCollectionOfEntities = CopyRstToCollForCredential(rstTorteTec, rcolEntities)
            Case "customer" : ReturnCollectionOfEntities = CopyRstToCollForCustomer(rstTorteTec, rcolEntities)
            Case "defaultcompany" : ReturnCollectionOfEntities = CopyRstToCollForDefaultCompany(rstTorteTec, rcolEntities)
            Case "defaultusermanagement" : ReturnCollectionOfEntities = CopyRstToCollForDefaultUserManagement(rstTorteTec, rcolEntities)
            Case "department" : ReturnCollectionOfEntities = CopyRstToCollForDepartment(rstTorteTec, rcolEntities)
            Case "departmentcosting" : ReturnCollectionOfEntities = CopyRstToCollForDepartmentCosting(rstTorteTec, rcolEntities)
            Case "division" : ReturnCollectionOfEntities = CopyRstToCollForDivision(rstTorteTec, rcolEntities)
            ' "employee" and the longer "employee..." labels that follow are separate exact
            ' matches. A new employee-related type needs its own label here, or it silently takes
            ' the generic path in Case Else.
            Case "employee" : ReturnCollectionOfEntities = CopyRstToCollForEmployee(rstTorteTec, rcolEntities)
            Case "employeeadditiondeduction" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeAdditionDeduction(rstTorteTec, rcolEntities)
            Case "employeeaeo" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeAEO(rstTorteTec, rcolEntities)
            Case "employeebf" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeBF(rstTorteTec, rcolEntities)
            Case "employeebfni" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeBFNI(rstTorteTec, rcolEntities)
            Case "employeepensionfund" : ReturnCollectionOfEntities = CopyRstToCollForEmployeePensionFund(rstTorteTec, rcolEntities)
            Case "employeesap" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeSAP(rstTorteTec, rcolEntities)
            Case "employeesmp" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeSMP(rstTorteTec, rcolEntities)
			' "employeespp" and "employeeaspp" differ by one letter and each calls its own
			' routine. Mistyping either string in a caller sends the request to the generic copy
			' instead of raising an error.
			Case "employeespp" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeSPP(rstTorteTec, rcolEntities)
			Case "employeeaspp" : ReturnCollectionOfEntities = CopyRstToCollForEmployeeASPP(rstTorteTec, rcolEntities)
			Case "endofyearpayaeo" : ReturnCollectionOfEntities = CopyRstToCollForEndOfYearPayAEO(rstTorteTec, rcolEntities)
			Case "eoytotal" : ReturnCollectionOfEntities = CopyRstToCollForEOYTotal(rstTorteTec, rcolEntities)
			Case "eoyvalidation" : ReturnCollectionOfEntities = CopyRstToCollForEOYValidation(rstTorteTec, rcolEntities)
            Case "errorlog" : ReturnCollectionOfEntities = CopyRstToCollForErrorLog(rstTorteTec, rcolEntities)
            Case "eyu" : ReturnCollectionOfEntities = CopyRstToCollForEYU(rstTorteTec, rcolEntities)
            Case "eyuni" : ReturnCollectionOfEntities = CopyRstToCollForEYUNI(rstTorteTec, rcolEntities)
            Case "fbiregistration" : ReturnCollectionOfEntities = CopyRstToCollForFBIRegistration(rstTorteTec, rcolEntities)
            Case "generalledger" : ReturnCollectionOfEntities = CopyRstToCollForGeneralLedger(rstTorteTec, rcolEntities)
            Case "invoice" : ReturnCollectionOfEntities = CopyRstToCollForInvoice(rstTorteTec, rcolEntities)
            Case "invoicedetail" : ReturnCollectionOfEntities = CopyRstToCollForInvoiceDetail(rstTorteTec, rcolEntities)
            Case "irremittanceexcludect" : ReturnCollectionOfEntities = CopyRstToCollForIRRemittanceExcludeCT(rstTorteTec, rcolEntities)
            Case "lastyearpay" : ReturnCollectionOfEntities = CopyRstToCollForLastYearPay(rstTorteTec, rcolEntities)
            Case "location" : ReturnCollectionOfEntities = CopyRstToCollForLocation(rstTorteTec, rcolEntities)
            ' The "lu..." labels are ordinary exact-string cases like the rest. The shared prefix
            ' carries no special handling in this Select.
            Case "luaeo" : ReturnCollectionOfEntities = CopyRstToCollForLUAEO(rstTorteTec, rcolEntities)
            Case "luaeodeduction" : ReturnCollectionOfEntities = CopyRstToCollForLUAEODeduction(rstTorteTec, rcolEntities)
            Case "luaeoissuingbody" : ReturnCollectionOfEntities = CopyRstToCollForLUAEOIssuingBody(rstTorteTec, rcolEntities)
            Case "lubacsfileformat" : ReturnCollectionOfEntities = CopyRstToCollForLUBACSFileFormat(rstTorteTec, rcolEntities)
            Case "lubank" : ReturnCollectionOfEntities = CopyRstToCollForLUBank(rstTorteTec, rcolEntities)
            Case "lunicode" : ReturnCollectionOfEntities = CopyRstToCollForLUNICode(rstTorteTec, rcolEntities)
            Case "lupayfrequency" : ReturnCollectionOfEntities = CopyRstToCollForLUPayFrequency(rstTorteTec, rcolEntities)
            Case "lupaymentmethod" : ReturnCollectionOfEntities = CopyRstToCollForLUPaymentMethod(rstTorteTec, rcolEntities)
            Case "lupayrollstatus" : ReturnCollectionOfEntities = CopyRstToCollForLUPayrollStatus(rstTorteTec, rcolEntities)
            Case "lupensionschemetype" : ReturnCollectionOfEntities = CopyRstToCollForLUPensionSchemeType(rstTorteTec, rcolEntities)
            Case "lusender" : ReturnCollectionOfEntities = CopyRstToCollForLUSender(rstTorteTec, rcolEntities)
            Case "lutaxyear" : ReturnCollectionOfEntities = CopyRstToCollForLUTaxYear(rstTorteTec, rcolEntities)
            Case "lutitle" : ReturnCollectionOfEntities = CopyRstToCollForLUTitle(rstTorteTec, rcolEntities)
            Case "luvpdbname" : ReturnCollectionOfEntities = CopyRstToCollForLUVPDBName(rstTorteTec, rcolEntities)
            Case "p35detail" : ReturnCollectionOfEntities = CopyRstToCollForP35Detail(rstTorteTec, rcolEntities)
            Case "p38a" : ReturnCollectionOfEntities = CopyRstToCollForP38A(rstTorteTec, rcolEntities)
            Case "p38acorrelationid" : ReturnCollectionOfEntities = CopyRstToCollForP38ACorrelationID(rstTorteTec, rcolEntities)
            Case "p46declaration" : ReturnCollectionOfEntities = CopyRstToCollForP46Declaration(rstTorteTec, rcolEntities)
            Case "p46expatdeclaration" : ReturnCollectionOfEntities = CopyRstToCollForP46ExPatDeclaration(rstTorteTec, rcolEntities)
            Case "partnerdetails" : ReturnCollectionOfEntities = CopyRstToCollForPartnerDetails(rstTorteTec, rcolEntities)
            ' "pay" matches only the bare word. Strings such as "payabsence" or "payni" reach
            ' their own cases even though they begin with "pay", because matching is on the full
            ' lowercased string.
            Case "pay" : ReturnCollectionOfEntities = CopyRstToCollForPay(rstTorteTec, rcolEntities)
            Case "payabsence" : ReturnCollectionOfEntities = CopyRstToCollForPayAbsence(rstTorteTec, rcolEntities)
            Case "payadditiondeduction" : ReturnCollectionOfEntities = CopyRstToCollForPayAdditionDeduction(rstTorteTec, rcolEntities)
            Case "payaeo" : ReturnCollectionOfEntities = CopyRstToCollForPayAEO(rstTorteTec, rcolEntities)
            Case "payhistory" : ReturnCollectionOfEntities = CopyRstToCollForPayHistory(rstTorteTec, rcolEntities)
            Case "payholiday" : ReturnCollectionOfEntities = CopyRstToCollForPayHoliday(rstTorteTec, rcolEntities)
            Case "payni" : ReturnCollectionOfEntities = CopyRstToCollForPayNI(rstTorteTec, rcolEntities)
            Case "paypensionfund" : ReturnCollectionOfEntities = CopyRstToCollForPayPensionFund(rstTorteTec, rcolEntities)
            Case "paysap" : ReturnCollectionOfEntities = CopyRstToCollForPaySAP(rstTorteTec, rcolEntities)
            Case "paysick" : ReturnCollectionOfEntities = CopyRstToCollForPaySick(rstTorteTec, rcolEntities)
            Case "paysmp" : ReturnCollectionOfEntities = CopyRstToCollForPaySMP(rstTorteTec, rcolEntities)
			Case "payspp" : ReturnCollectionOfEntities = CopyRstToCollForPaySPP(rstTorteTec, rcolEntities)
			Case "payaspp" : ReturnCollectionOfEntities = CopyRstToCollForPayASPP(rstTorteTec, rcolEntities)
			Case "paytaxcredit" : ReturnCollectionOfEntities = CopyRstToCollForPayTaxCredit(rstTorteTec, rcolEntities)
            ' This label sits out of alphabetical order, but since every label is unique the
            ' position has no effect on dispatch. New labels can go anywhere in the list, provided
            ' they do not repeat an existing string.
            Case "paysharedpl" : ReturnCollectionOfEntities = CopyRstToCollForPaySharedPL(rstTorteTec, rcolEntities)
            Case "paymentsource" : ReturnCollectionOfEntities = CopyRstToCollForPaymentSource(rstTorteTec, rcolEntities)
            Case "pensionexport" : ReturnCollectionOfEntities = CopyRstToCollForPensionExport(rstTorteTec, rcolEntities)
            Case "pensionexportdetail" : ReturnCollectionOfEntities = CopyRstToCollForPensionExportDetail(rstTorteTec, rcolEntities)
            Case "pensionexportfield" : ReturnCollectionOfEntities = CopyRstToCollForPensionExportField(rstTorteTec, rcolEntities)
            Case "pensionexportgroup" : ReturnCollectionOfEntities = CopyRstToCollForPensionExportGroup(rstTorteTec, rcolEntities)
            Case "pensionfund" : ReturnCollectionOfEntities = CopyRstToCollForPensionFund(rstTorteTec, rcolEntities)
            Case "periodmonth" : ReturnCollectionOfEntities = CopyRstToCollForPeriodMonth(rstTorteTec, rcolEntities)
            Case "periodweek" : ReturnCollectionOfEntities = CopyRstToCollForPeriodWeek(rstTorteTec, rcolEntities)
            Case "personalrep" : ReturnCollectionOfEntities = CopyRstToCollForPersonalRep(rstTorteTec, rcolEntities)
            Case "portalsetting" : ReturnCollectionOfEntities = CopyRstToCollForPortalSetting(rstTorteTec, rcolEntities)
            Case "previousemployment" : ReturnCollectionOfEntities = CopyRstToCollForPreviousEmployment(rstTorteTec, rcolEntities)
            Case "printer" : ReturnCollectionOfEntities = CopyRstToCollForPrinter(rstTorteTec, rcolEntities)
            Case "printerreport" : ReturnCollectionOfEntities = CopyRstToCollForPrinterReport(rstTorteTec, rcolEntities)
            Case "registration" : ReturnCollectionOfEntities = CopyRstToCollForRegistration(rstTorteTec, rcolEntities)
            ' "report" and the "report..." labels below it are independent. Only an exact "report"
            ' input calls CopyRstToCollForReport.
            Case "report" : ReturnCollectionOfEntities = CopyRstToCollForReport(rstTorteTec, rcolEntities)
            Case "reportdeptdivloc" : ReturnCollectionOfEntities = CopyRstToCollForReportDeptDivLoc(rstTorteTec, rcolEntities)
            Case "reportepspayrollstatus" : ReturnCollectionOfEntities = CopyRstToCollForReportEPSPayrollStatus(rstTorteTec, rcolEntities)
            Case "reportfpssubmission" : ReturnCollectionOfEntities = CopyRstToCollForReportFPSSubmission(rstTorteTec, rcolEntities)
            Case "reportimportanomaly" : ReturnCollectionOfEntities = CopyRstToCollForReportImportAnomaly(rstTorteTec, rcolEntities)
            Case "reportirremittance" : ReturnCollectionOfEntities = CopyRstToCollForReportIRRemittance(rstTorteTec, rcolEntities)
            Case "reportmessage" : ReturnCollectionOfEntities = CopyRstToCollForReportMessage(rstTorteTec, rcolEntities)
            Case "reportmessagelink" : ReturnCollectionOfEntities = CopyRstToCollForReportMessageLink(rstTorteTec, rcolEntities)
            Case "reportpayanomaly" : ReturnCollectionOfEntities = CopyRstToCollForReportPayAnomaly(rstTorteTec, rcolEntities)
            Case "rtidetails" : ReturnCollectionOfEntities = CopyRstToCollForRTIDetails(rstTorteTec, rcolEntities)
            Case "rtilog" : ReturnCollectionOfEntities = CopyRstToCollForRTILog(rstTorteTec, rcolEntities)
            Case "section" : ReturnCollectionOfEntities = CopyRstToCollForSection(rstTorteTec, rcolEntities)
            Case "submission" : ReturnCollectionOfEntities = CopyRstToCollForSubmission(rstTorteTec, rcolEntities)
            Case "taxcredit" : ReturnCollectionOfEntities = CopyRstToCollForTaxCredit(rstTorteTec, rcolEntities)
            Case "taxdistrict" : ReturnCollectionOfEntities = CopyRstToCollForTaxDistrict(rstTorteTec, rcolEntities)
            ' The "temp..." labels dispatch the same way as permanent entities. Each one's
            ' spelling here is what callers must pass after lowercasing, whatever the called
            ' routine is named.
            Case "tempbatchinput" : ReturnCollectionOfEntities = CopyRstToCollForTempBatchInput(rstTorteTec, rcolEntities)
            Case "tempbulkempaddded" : ReturnCollectionOfEntities = CopyRstToCollForTempBulkEmpAddDed(rstTorteTec, rcolEntities)
            Case "tempbulkpayment" : ReturnCollectionOfEntities = CopyRstToCollForTempBulkPayment(rstTorteTec, rcolEntities)
            Case "tempglcode" : ReturnCollectionOfEntities = CopyRstToCollForTempGLCode(rstTorteTec, rcolEntities)
            Case "tempholmaint" : ReturnCollectionOfEntities = CopyRstToCollForTempHolMaint(rstTorteTec, rcolEntities)
            Case "tempp14p60ni" : ReturnCollectionOfEntities = CopyRstToCollForTempP14P60NI(rstTorteTec, rcolEntities)
            Case "temppayslipadditions" : ReturnCollectionOfEntities = CopyRstToCollForTempPayslipAdditions(rstTorteTec, rcolEntities)
            Case "temppayslipdeductions" : ReturnCollectionOfEntities = CopyRstToCollForTempPayslipDeductions(rstTorteTec, rcolEntities)
            Case "temppayslippensions" : ReturnCollectionOfEntities = CopyRstToCollForTempPayslipPensions(rstTorteTec, rcolEntities)
            Case "temptaxcodeuplift" : ReturnCollectionOfEntities = CopyRstToCollForTempTaxCodeUplift(rstTorteTec, rcolEntities)
            ' "user" is a plain string label with no link to any runtime user. Only the exact
            ' input "user", in any letter case, reaches CopyRstToCollForUser.
            Case "user" : ReturnCollectionOfEntities = CopyRstToCollForUser(rstTorteTec, rcolEntities)
            Case "usercompany" : ReturnCollectionOfEntities = CopyRstToCollForUserCompany(rstTorteTec, rcolEntities)
            Case "useremployee" : ReturnCollectionOfEntities = CopyRstToCollForUserEmployee(rstTorteTec, rcolEntities)
            ' "variant" here is an entity-type string compared like the others, not the VB Variant
            ' type.
            Case "variant" : ReturnCollectionOfEntities = CopyRstToCollForVariant(rstTorteTec, rcolEntities)
            ' Any string matching no label lands here, including an empty string and misspelled
            ' names of known types. For example, "widget" or "employe" is copied by the generic
            ' routine rather than rejected, so a wrong type name does not show up as an error.
            Case Else
                ' The fallback passes qgFieldsAll from the class's nested
                ' TorteTecFieldSelectionEnum, asking the generic routine to take every field of
                ' the recordset. Its Boolean becomes the result in the same way as in the named
                ' cases. Swapping in another enum member would narrow the copied fields for every
                ' unrecognised type at once.
                ReturnCollectionOfEntities = CopyGenericRstToColl(rstTorteTec, clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, rcolEntities)
		End Select
		' rstTorteTec is ByRef, so this clears the caller's own variable as well. After a successful
		' call the caller can no longer reach the recordset through the variable it passed in.
		' This line is skipped when an error occurs, so on the error path the caller's variable
		' still refers to the recordset.
		rstTorteTec = Nothing
		' Leaving here keeps the normal path from falling into HandleErr. Without it, the handler
		' would run after a successful copy and call Err.Raise even though no error had occurred.
		Exit Function

' Reached for any error raised by the copy routines or by the clearing of rstTorteTec. Nothing here
' recovers or sets a return value; the handler only adjusts Source and raises again.
HandleErr:
		' Err holds the runtime error state recorded when the failing statement jumped here. The
		' With block reads and changes that same object before raising it again.
		With Err
			' Both sides are uppercased, so the comparison with the application title ignores
			' letter case. Only when Source equals that title is it replaced with the
			' class-qualified method name, which makes errors raised inside this assembly
			' traceable to this function. An error whose Source names some other component keeps
			' that Source unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.ReturnCollectionOfEntities"
			' The original Number and Description are raised again with the possibly updated
			' Source. Callers therefore receive the same error code they would have seen from the
			' copy routine, and they can still test Err.Number to tell one failure from another.
			.Raise(.Number, .Source, .Description)
		End With
	End Function
End Class
