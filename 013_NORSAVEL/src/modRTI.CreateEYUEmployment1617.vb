Option Strict Off
Option Explicit On
Imports VELRERIX
Imports QTACBLL = VELRERIX.clsQTACBL
Imports MSXML2

Partial Module modRTI
	'UPGRADE_NOTE: DefLng A-Z statement was removed. Variables were explicitly declared as type Int. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFC4C2-8E71-477C-878B-076590F64BF8"'
	'********************************************************************************
	'*  PROCEDURE: modRTI (module)
	'*  TIMING: 16/11/06
	'*  PURPOSE: This module controls the creation of an RTI Submission
	'********************************************************************************

	Public Function CreateEYUEmployment1617(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEmployee As MSXML2.IXMLDOMElement, ByVal vobjEmployee As VELRERIX.clsEmployee, ByVal vlngPKLUPayFrequency As Long, ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long, ByVal vblnFirstFPS As Boolean, ByVal vobjPay As clsPay, ByVal vcolPayNIs As clsPayNIs, ByVal vlngPKRTILog As Long, ByRef rblnStarterDetailsAlreadySet As Boolean, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vlngPKEYU As Integer) As Boolean
		'********************************************************************************
		'*  PROCEDURE: CreateEYUEmployment (modRTI)
		'*  TIMING: 16/11/06
		'*  PURPOSE:
		'*  PARAMS:  ByRef rxdocGovTalk As MSXML.DOMDocument -
		'*                      the GovTalk document being passed across and having being defined in a Calling routine
		'*           ByRef rxeleEmployee As MSXML.IXMLDOMElement -
		'*                      the parent XML element
		'*           ByVal vobjEmployee As clsEmployee - the employee object to create this element for
		'*           ByVal vlngPKLUPayFrequency As Long - the pay frequency
		'*           ByVal vlngPeriodStart As Long - the start of the submission
		'*           ByVal vlngPeriodEnd As Long - the end of the submission
		'*           ByVal vblnFirstFPS As Boolean - flag for the first FPS in a tax year
		'*           ByVal vobjPay As clsPay - the pay object to use
		'*           ByVal vlngPKRTILog As Long - the relavent RTI log primary key
		'*           ByVal vblnCalculateEYUYTDFigures As Boolean - flag to determine if the year to
		'*              date figures should be calculated and that this employment is not ceased for tax purposes.
		'*           ByVal vlngPKEYU As Integer - the end of year update to actuall submit,
		'*              this value used when this routine is called from multiple instances (for different P46 declarations)
		'*              for the same employee or in a submission period when the complete EeD isnt being recreated
		'*
		'*  RETURNS:
		'*  REQUIRES:
		'*  ASSUMES:
		'*  EFFECTS:
		'*  CALLS:
		'*  CALLED BY:
		'********************************************************************************
		'**** UPDATE HISTORY *********************************************
		'* 16/11/06    A new procedure
		'********************************************************************************

		'** Declarations **
		Dim xel As MSXML2.IXMLDOMElement
		Dim xeleEmployment As MSXML2.IXMLDOMElement
		Dim xeleStarter As MSXML2.IXMLDOMElement = Nothing
		Dim xeleOccPension As MSXML2.IXMLDOMElement = Nothing
		Dim xeleStarterDec As MSXML2.IXMLDOMElement = Nothing
		Dim xelePayId As MSXML2.IXMLDOMElement = Nothing
		Dim xelePayIdChgd As MSXML2.IXMLDOMElement = Nothing
		Dim xeleStartDate As MSXML2.IXMLDOMElement = Nothing
		Dim xeleLeavingDate As MSXML2.IXMLDOMElement = Nothing
		Dim xeleSeconded As MSXML2.IXMLDOMElement = Nothing
		Dim xeleStayOver6Months As MSXML2.IXMLDOMElement = Nothing
		Dim xeleStayLessThan6Months As MSXML2.IXMLDOMElement = Nothing
		Dim xeleInOutUK As MSXML2.IXMLDOMElement = Nothing
		Dim xeleEEACommCit As MSXML2.IXMLDOMElement = Nothing
		Dim xeleEPM6 As MSXML2.IXMLDOMElement = Nothing
		Dim xeleStudentLoan As MSXML2.IXMLDOMElement = Nothing
		Dim xeleIrrEmp As MSXML2.IXMLDOMElement = Nothing
		Dim xelePayrollIdChangedIndicator As MSXML2.IXMLDOMElement = Nothing
		Dim xeleBereaved As MSXML2.IXMLDOMElement = Nothing
		Dim xeleOldPayrollId As MSXML2.IXMLDOMElement = Nothing
		Dim xeleAmount As MSXML2.IXMLDOMElement = Nothing
		Dim xelePayment As MSXML2.IXMLDOMElement = Nothing
		Dim xeleTaxCode As MSXML2.IXMLDOMElement = Nothing
		Dim xeleTaxablePay As MSXML2.IXMLDOMElement = Nothing
		Dim xeleEmpeePenContribnsPaid As MSXML2.IXMLDOMElement = Nothing
		Dim xeleEmpeePenContribnsNotPaid As MSXML2.IXMLDOMElement = Nothing
		Dim xeleStudentLoanRecovered As MSXML2.IXMLDOMElement = Nothing
		Dim xeleTax As MSXML2.IXMLDOMElement = Nothing
		Dim xeleSSP As MSXML2.IXMLDOMElement = Nothing
		Dim xeleSMP As MSXML2.IXMLDOMElement = Nothing
		Dim xeleSAP As MSXML2.IXMLDOMElement = Nothing
		Dim xeleSPP As MSXML2.IXMLDOMElement = Nothing
		Dim xeleSHPP As MSXML2.IXMLDOMElement = Nothing

		Dim xtxtStartDate As MSXML2.IXMLDOMText
		Dim xtxtLeavingDate As MSXML2.IXMLDOMText
		Dim xtxtStayOver6Months As MSXML2.IXMLDOMText
		Dim xtxtStayLessThan6Months As MSXML2.IXMLDOMText = Nothing
		Dim xtxtInOutUK As MSXML2.IXMLDOMText
		Dim xtxtEEACommCit As MSXML2.IXMLDOMText
		Dim xtxtEPM6 As MSXML2.IXMLDOMText
		Dim xtxtStudentLoan As MSXML2.IXMLDOMText
		Dim xtxtIrrEmp As MSXML2.IXMLDOMText
		Dim xtxtPayrollIdChangedIndicator As MSXML2.IXMLDOMText
		Dim xtxtBereaved As MSXML2.IXMLDOMText
		Dim xtxtAmount As MSXML2.IXMLDOMText
		Dim xtxtOldPayrollId As MSXML2.IXMLDOMText
		Dim xtxtStarterDec As MSXML2.IXMLDOMText
		Dim xtxtTaxCode As MSXML2.IXMLDOMText
		Dim xtxtTaxablePay As MSXML2.IXMLDOMText
		Dim xtxtEmpeePenContribnsPaid As MSXML2.IXMLDOMText
		Dim xtxtEmpeePenContribnsNotPaid As MSXML2.IXMLDOMText
		Dim xtxtStudentLoanRecovered As MSXML2.IXMLDOMText
		Dim xtxtTax As MSXML2.IXMLDOMText
		Dim xtxtSSP As MSXML2.IXMLDOMText
		Dim xtxtSMP As MSXML2.IXMLDOMText
		Dim xtxtSAP As MSXML2.IXMLDOMText
		Dim xtxtSPP As MSXML2.IXMLDOMText
		Dim xtxtShPP As MSXML2.IXMLDOMText
		Dim xtxtPayId As MSXML2.IXMLDOMText
		Dim glngS1Value As Integer
		Dim glngS2Value As Integer
		Dim glngS3Value As Integer
		Dim gdblO1Value As Double
		Dim gblnUseO1Value As Boolean
		Dim gblnSecondedDefined As Boolean
		Dim gblnLeavingDateDefined As Boolean
		Dim gblnPayDefined As Boolean
		Dim gblnEYULeavingDate As Boolean
		Dim gdblEYUIrregularEmployerPayments As Double
		Dim gdblEYUOccupationalPensions As Double
		Dim gblnStarterDateDefined As Boolean
		Dim gblnStarterDecDefined As Boolean
		Dim gblnNewStarter As Boolean
		Dim gblnContinuingEmployment As Boolean
		Dim gblnFoundStarterDeclaration As Boolean
		Dim gblnStudentLoan As Boolean
		Dim gblnOccPension As Boolean
		Dim gblnStarterDetailsProcessed As Boolean
		Dim gdtmJoinDate As Date
		Dim gdblEYUOtherPayments As Double
		Dim gdblEYUTaxablePay As Double
		Dim gdblEYUEEPensionContsPaidYTD As Double
		Dim gdblEYUEEPensionContsNotPaidYTD As Double
		Dim gdblEYUStudentLoanDeductions As Double
		Dim gdblEYUTaxPaid As Double
		Dim gdblEYUSMPYTD As Double
		Dim gdblEYUSAPYTD As Double
		Dim gdblEYUSPPYTD As Double
		Dim gdblEYUShPPYTD As Double
		Dim strTaxCode As String
		Try

			' The result starts as True and each entity write below overwrites it with that
			' write's result, so the value returned reflects the last insert or update made.
			CreateEYUEmployment1617 = True

			Dim xobjEYU As clsEYU = New clsEYU()
			Dim xcolEYUs As clsEYUs = New clsEYUs()

			Dim xobjEmployee As clsEmployee = vobjEmployee
			Dim xobjNI As clsPayNI = New clsPayNI
			Dim xobjP46Declarations As clsP46Declarations
			Dim xobjP46Declaration As clsP46Declaration
			Dim xobjP46ExPatDeclarations As clsP46ExPatDeclarations
			Dim xobjP46ExPatDeclaration As clsP46ExPatDeclaration
			Dim xobjRTILogs As clsRTILogs
			Dim xstrTaxYear As String
			Dim xstrTraxYearOne As String
			Dim xstrTraxYearTwo As String
			Dim xblnNewStarter As Boolean

			xeleEmployment = rxdocGovTalk.createElement("Employment")
			' TaxYear is read as two four-digit years with one separator character between them,
			' so "2016/2017" gives "2016" and "2017". A shorter value makes Substring throw, and
			' the Catch block reports it.
			xstrTraxYearOne = modDeclarations.gobjGlobalData.TaxYear.Substring(0, 4)
			xstrTraxYearTwo = modDeclarations.gobjGlobalData.TaxYear.Substring(5, 4)

			'Add starter record - only for a starter
			If xobjEmployee.JoinDate >= CDate("06/04/" & xstrTraxYearOne) And xobjEmployee.JoinDate <= CDate("05/04/" & xstrTraxYearTwo) Then 'V1.4
				' A starter is someone whose join date falls from 6 April of the first year to 5
				' April of the second, inclusive. CDate parses these strings with the current
				' culture, so they read as 6 April and 5 April only under a day-first date format.
				xblnNewStarter = True
			End If

			Dim xblnP46StatementRequired As Boolean = False
			Dim xblnExPatStatementRequired As Boolean = False

			If xblnNewStarter Then
				' 1 January 1800 is the stored "no date" value for join and leave dates.
				If Not xobjEmployee.JoinDate = #1/1/1800# Then
					xeleStarter = rxdocGovTalk.createElement("Starter")
					xeleStartDate = rxdocGovTalk.createElement("StartDate")
					xtxtStartDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(xobjEmployee.JoinDate))

					xobjP46Declarations = New clsP46Declarations

					'added code to check for any p46s requiring submission
					If modDeclarations.gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", vobjEmployee.PKEmployee, xobjP46Declarations) Then
						' Only the first P46 declaration found for the employee is used.
						xobjP46Declaration = xobjP46Declarations.Item(1)
						If Not xobjP46Declaration.P46CorrelationID.Trim = "" Then

							If IsNumeric(xobjP46Declaration.P46CorrelationID.Trim) Then
								'check this RTI log record - if status is S then no need to resubmit the P46
								xobjRTILogs = New clsRTILogs
								' The correlation ID holds the key of the RTI log that last
								' carried this declaration. IsNumeric is checked first because the
								' implicit String to Integer conversion throws on text that is not
								' numeric.
								Dim xintPKRTILog As Integer = xobjP46Declaration.P46CorrelationID.Trim

								If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("RTILog", xintPKRTILog, xobjRTILogs) Then
									' Status "S" on that log means the declaration has already
									' gone out. Clearing xblnNewStarter here suppresses the whole
									' Starter element further down, not just StartDec.
									If xobjRTILogs.Item(1).Status = "S" Then
										xblnNewStarter = False
									End If
								End If
							End If
						End If

						If xblnNewStarter Then
							xblnP46StatementRequired = True
							xeleStarterDec = rxdocGovTalk.createElement("StartDec")
							' Declaration3 and Declaration4 both give "C". With no declaration
							' flag set, xtxtStarterDec stays Nothing and no StartDec is written.
							If xobjP46Declaration.Declaration1 Then
								xtxtStarterDec = rxdocGovTalk.createTextNode("A")
							ElseIf xobjP46Declaration.Declaration2 Then
								xtxtStarterDec = rxdocGovTalk.createTextNode("B")
							ElseIf xobjP46Declaration.Declaration3 Then
								xtxtStarterDec = rxdocGovTalk.createTextNode("C")
							ElseIf xobjP46Declaration.Declaration4 Then
								xtxtStarterDec = rxdocGovTalk.createTextNode("C")
							End If

							If xobjP46Declaration.SLoan Then
								xeleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
								xtxtStudentLoan = rxdocGovTalk.createTextNode("yes")
							End If

							gblnFoundStarterDeclaration = True
							' The declaration is stamped with this submission's log key so a later
							' run can check that log's status and skip resending.
							xobjP46Declaration.P46CorrelationID = vlngPKRTILog.ToString
							CreateEYUEmployment1617 = modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", xobjP46Declaration)
						End If
					Else
						'if there is no p46 on file then we need to create and submit this
						xobjP46Declaration = New clsP46Declaration
						' With no P46 on file, a default record with Declaration1 (statement "A")
						' is stored against this log so the next run finds it.
						With xobjP46Declaration
							.FKEmployee = vobjEmployee.PKEmployee
							.P46CorrelationID = vlngPKRTILog.ToString
							.Declaration1 = True
						End With
						CreateEYUEmployment1617 = modDeclarations.gobjVELRERIX.TorteTecInsertEntity("P46Declaration", xobjP46Declaration)
						xeleStarterDec = rxdocGovTalk.createElement("StartDec")
						xtxtStarterDec = rxdocGovTalk.createTextNode("A")
					End If

					'test if we are dealing with an ex-patriate employee
					xobjP46ExPatDeclarations = New clsP46ExPatDeclarations

					'added code to check for any exPatriot declarations requiring submission
					If modDeclarations.gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, xobjP46ExPatDeclarations) Then
						xobjP46ExPatDeclaration = xobjP46ExPatDeclarations.Item(1)

						If Not xobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim = "" Then

							If IsNumeric(xobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim) Then
								'check this RTI log record - if status is S then no need to resubmit the P46Ex
								xobjRTILogs = New clsRTILogs
								' Same status check as for the P46. A submitted ex-pat log also
								' clears xblnNewStarter, which drops the Starter element even when
								' the P46 was still pending.
								Dim xintPKRTILog As Integer = xobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim

								If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("RTILog", xintPKRTILog, xobjRTILogs) Then
									If xobjRTILogs.Item(1).Status = "S" Then
										xblnNewStarter = False
									End If
								End If
							End If
						End If

						' The ex-pat StartDec is used only when the P46 path did not already
						' require one, and it replaces any StartDec element built above.
						If xblnNewStarter And Not xblnP46StatementRequired Then
							'if we have already created a p46 (no P46 declaration required) then we dont need to also create a p46ex
							xeleStarterDec = rxdocGovTalk.createElement("StartDec")

							xtxtStarterDec = rxdocGovTalk.createTextNode(xobjP46ExPatDeclaration.Statement)

							xblnExPatStatementRequired = True
							' Seconded is created for any statement, but it only gets a child for
							' statements A, B or C and for the two optional flags.
							xeleSeconded = rxdocGovTalk.createElement("Seconded")
							If xobjP46ExPatDeclaration.Statement = "A" Then
								xeleStayOver6Months = rxdocGovTalk.createElement("StayOver6Months")
								xtxtStayOver6Months = rxdocGovTalk.createTextNode("yes")
							ElseIf xobjP46ExPatDeclaration.Statement = "B" Then
								xeleStayLessThan6Months = rxdocGovTalk.createElement("StayLessThan6Months")
								xtxtStayLessThan6Months = rxdocGovTalk.createTextNode("yes")
							ElseIf xobjP46ExPatDeclaration.Statement = "C" Then
								xeleInOutUK = rxdocGovTalk.createElement("InOutUK")
								xtxtInOutUK = rxdocGovTalk.createTextNode("yes")
							End If

							If xobjP46ExPatDeclaration.EUCommonWealthCitizen Then
								xeleEEACommCit = rxdocGovTalk.createElement("EEACommCit")
								xtxtEEACommCit = rxdocGovTalk.createTextNode("yes")
							End If

							If xobjP46ExPatDeclaration.EPM6Scheme Then
								xeleEPM6 = rxdocGovTalk.createElement("EPM6")
								xtxtEPM6 = rxdocGovTalk.createTextNode("yes")
							End If

							xobjP46ExPatDeclaration.P46ExPatCorrelationID = vlngPKRTILog.ToString
							CreateEYUEmployment1617 = modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", xobjP46ExPatDeclaration)
						End If
					Else
						' No ex-pat record, so the P46 StartDec built above is the one to write.
						xblnP46StatementRequired = True
					End If


					' OccPension, and the Bereaved and Amount elements inside it, exist only for
					' companies on the occupational pension scheme type.
					If modDeclarations.gobjGlobalData.CurrentCompany.SchemeType = modEnums.qgSchemeTypeEnum.qgSchemeTypePensionOnly Then
						xeleOccPension = rxdocGovTalk.createElement("OccPension")

						If xobjEmployee.SpouseBereaved Then
							xeleBereaved = rxdocGovTalk.createElement("Bereaved")
							xtxtBereaved = rxdocGovTalk.createTextNode("yes")
						End If

						xeleAmount = rxdocGovTalk.createElement("Amount")
						gdblO1Value = GetOccupationalPensionAmount(vobjEmployee)
						' The format gives two decimals, at least one integer digit and no
						' thousands separator, e.g. 1234.5 gives "1234.50" and 0.5 gives "0.50".
						xtxtAmount = rxdocGovTalk.createTextNode(FormatString(gdblO1Value, "################0.00"))
					End If
				End If
			End If

			' Len returns 0 for Nothing as well as for an empty string, so either one leaves PayId
			' out.
			If Len(xobjEmployee.IRPRNumber) > 0 Then
				xelePayId = rxdocGovTalk.createElement("PayId")
				xtxtPayId = rxdocGovTalk.createTextNode(xobjEmployee.IRPRNumber)
			End If

			'only added if change of payroll id
			If Len(xobjEmployee.OldIRPRNo) > 0 Then
				xelePayIdChgd = rxdocGovTalk.createElement("PayIdChgd")
				xelePayrollIdChangedIndicator = rxdocGovTalk.createElement("PayrollIdChangedIndicator")
				xtxtPayrollIdChangedIndicator = rxdocGovTalk.createTextNode("yes")
				xeleOldPayrollId = rxdocGovTalk.createElement("OldPayrollId")
				xtxtOldPayrollId = rxdocGovTalk.createTextNode(xobjEmployee.OldIRPRNo)
			End If

			'start code here for IrregEmpPay for EU15 - Option is available for EU5, 10 & 15 but will be blanked
			'grossing uo tool only uses EU15
			If xobjEmployee.IrregularPayment Then
				xeleIrrEmp = rxdocGovTalk.createElement("IrrEmp")
				xtxtIrrEmp = rxdocGovTalk.createTextNode("yes")
			End If


			'leaving date is now mandatory for FPS1819 and future years
			If Not xobjEmployee.LeaveDate = #1/1/1800# Then
				' In a bulk EYU run the leaving date is sent only for leavers before 6 April 2017.
				' Outside bulk runs any recorded leave date is sent.
				If modDeclarations.gobjGlobalData.BulkEYU Then
					'if EYU then only add leaving date if employee left before 17/18 tax year start
					If xobjEmployee.LeaveDate < CDate("06/04/2017") Then
						xeleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
						xtxtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(xobjEmployee.LeaveDate))
					End If
				Else
					xeleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
					xtxtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(xobjEmployee.LeaveDate))
				End If
			End If

			'Add pay record
			xelePayment = rxdocGovTalk.createElement("Payment")

			'Add Payment data
			If vlngPKEYU > 0 Then
				'Calculate End of Year update figures and add details
				If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, xcolEYUs) Then
					xobjEYU = xcolEYUs.Item(1)

					If xobjEYU.TaxCode.Length > 0 Then
						'when calculating RTI correct last letter for NonCumulative tax if missing
						If Right(xobjEYU.TaxCode, 2).ToUpper = "M1" Then
							strTaxCode = xobjEYU.TaxCode.Substring(0, xobjEYU.TaxCode.Length - 2)
							xeleTaxCode = rxdocGovTalk.createElement("TaxCode")
							xtxtTaxCode = rxdocGovTalk.createTextNode(strTaxCode)
							'errors for S code
							xeleTaxCode.setAttribute("BasisNonCumulative", "yes")
						Else
							' The S test is case-sensitive. The leading S is removed and sent as
							' TaxRegime="S", e.g. "S1100L" is sent as "1100L".
							If xobjEYU.TaxCode.Substring(0, 1) = "S" Then
								xeleTaxCode = rxdocGovTalk.createElement("TaxCode")
								'added substring as errors in output message
								xtxtTaxCode = rxdocGovTalk.createTextNode(xobjEYU.TaxCode.Substring(1))
								xeleTaxCode.setAttribute("TaxRegime", "S")
							Else
								xeleTaxCode = rxdocGovTalk.createElement("TaxCode")
								xtxtTaxCode = rxdocGovTalk.createTextNode(xobjEYU.TaxCode)
							End If
						End If
					End If

					gdblEYUTaxablePay = xobjEYU.TaxableGross
					' Zero amounts are left out entirely. Negative amounts are written with a
					' minus sign.
					If gdblEYUTaxablePay <> 0 Then
						xeleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
						xtxtTaxablePay = rxdocGovTalk.createTextNode(FormatString(gdblEYUTaxablePay, "################0.00"))
					End If

					gdblEYUEEPensionContsPaidYTD = xobjEYU.EePenContsPaidUnderNPA
					If gdblEYUEEPensionContsPaidYTD <> 0 Then
						xeleEmpeePenContribnsPaid = rxdocGovTalk.createElement("EmpeePenContribnsPaid")
						xtxtEmpeePenContribnsPaid = rxdocGovTalk.createTextNode(FormatString(gdblEYUEEPensionContsPaidYTD, "################0.00"))
					End If

					'printing of this field should has been fixed before 1718 submissions will be done in 1819 tax year
					gdblEYUEEPensionContsNotPaidYTD = xobjEYU.EePenContsNotPaidUnderNPA
					If gdblEYUEEPensionContsNotPaidYTD <> 0 Then
						xeleEmpeePenContribnsNotPaid = rxdocGovTalk.createElement("EmpeePenContribnsNotPaid")
						xtxtEmpeePenContribnsNotPaid = rxdocGovTalk.createTextNode(FormatString(gdblEYUEEPensionContsNotPaidYTD, "################0.00"))
					End If

					gdblEYUStudentLoanDeductions = xobjEYU.StudentLoan
					If gdblEYUStudentLoanDeductions <> 0 Then
						xeleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
						xtxtStudentLoanRecovered = rxdocGovTalk.createTextNode(FormatString(gdblEYUStudentLoanDeductions, "################0.00"))
					End If

					gdblEYUTaxPaid = xobjEYU.TaxPaid
					If gdblEYUTaxPaid <> 0 Then
						xeleTax = rxdocGovTalk.createElement("Tax")
						xtxtTax = rxdocGovTalk.createTextNode(FormatString(gdblEYUTaxPaid, "################0.00"))
					End If

					gdblEYUSMPYTD = xobjEYU.SMP
					If gdblEYUSMPYTD <> 0 Then
						xeleSMP = rxdocGovTalk.createElement("SMP")
						xtxtSMP = rxdocGovTalk.createTextNode(FormatString(gdblEYUSMPYTD, "################0.00"))
					End If

					gdblEYUSAPYTD = xobjEYU.SAP
					If gdblEYUSAPYTD <> 0 Then
						xeleSAP = rxdocGovTalk.createElement("SAP")
						xtxtSAP = rxdocGovTalk.createTextNode(FormatString(gdblEYUSAPYTD, "################0.00"))
					End If

					gdblEYUSPPYTD = xobjEYU.SPP
					If gdblEYUSPPYTD <> 0 Then
						xeleSPP = rxdocGovTalk.createElement("SPP")
						xtxtSPP = rxdocGovTalk.createTextNode(FormatString(gdblEYUSPPYTD, "################0.00"))
					End If

					gdblEYUShPPYTD = xobjEYU.ShPP
					If gdblEYUShPPYTD <> 0 Then
						xeleSHPP = rxdocGovTalk.createElement("ShPP")
						xtxtShPP = rxdocGovTalk.createTextNode(FormatString(gdblEYUShPPYTD, "################0.00"))
					End If
				End If
			Else
				'get tax code and taxcode basis from pay object if supplied. If not, then get from employee object
				If Not vobjPay.TaxCode Is Nothing Then
					If vobjPay.TaxCode.Length > 0 Then
						xeleTaxCode = rxdocGovTalk.createElement("TaxCode")
						xtxtTaxCode = rxdocGovTalk.createTextNode(vobjPay.TaxCode)
					End If
				ElseIf vobjEmployee.CurTaxCode.Length > 0 Then
					xeleTaxCode = rxdocGovTalk.createElement("TaxCode")
					xtxtTaxCode = rxdocGovTalk.createTextNode(vobjEmployee.CurTaxCode)
				End If
				'Basis removed
				If vobjEmployee.CumulativeTaxBasis = False AndAlso Not xeleTaxCode Is Nothing Then xeleTaxCode.setAttribute("BasisNonCumulative", "yes")

				' In year-to-date mode the brought-forward figure is added to this period, e.g.
				' BFTaxGrs 10000 + TaxGrs 2000 gives 12000. The element is written if this
				' period's value is non-zero or, in year-to-date mode, if the brought-forward
				' value is non-zero. Student loan and tax below follow the same rule.
				If vobjPay.TaxGrs <> 0 OrElse (vblnCalculateEYUYTDFigures AndAlso vobjPay.BFTaxGrs <> 0) Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUTaxablePay = vobjPay.BFTaxGrs + vobjPay.TaxGrs
					Else
						gdblEYUTaxablePay = vobjPay.TaxGrs
					End If

					xeleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
					xtxtTaxablePay = rxdocGovTalk.createTextNode(FormatString(gdblEYUTaxablePay, "################0.00"))
				End If

				If vobjPay.SLoanDedn <> 0 OrElse (vblnCalculateEYUYTDFigures AndAlso vobjPay.BFSLoan <> 0) Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUStudentLoanDeductions = vobjPay.BFSLoan + vobjPay.SLoanDedn
					Else
						gdblEYUStudentLoanDeductions = vobjPay.SLoanDedn
					End If
					xeleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
					xtxtStudentLoanRecovered = rxdocGovTalk.createTextNode(FormatString(gdblEYUStudentLoanDeductions, "################0.00"))
				End If

				If vobjPay.Tax <> 0 OrElse (vblnCalculateEYUYTDFigures AndAlso vobjPay.BFTax <> 0) Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUTaxPaid = vobjPay.BFTax + vobjPay.Tax
					Else
						gdblEYUTaxPaid = vobjPay.Tax
					End If
					xeleTax = rxdocGovTalk.createElement("Tax")
					xtxtTax = rxdocGovTalk.createTextNode(FormatString(gdblEYUTaxPaid, "################0.00"))
				End If

				' The statutory payments are gated on brought-forward plus current instead.
				' Outside year-to-date mode, a non-zero brought-forward figure with a zero current
				' figure writes "0.00".
				If vobjPay.BFSSP + vobjPay.SSP <> 0 Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUOtherPayments = vobjPay.BFSSP + vobjPay.SSP
					Else
						gdblEYUOtherPayments = vobjPay.SSP
					End If
					xeleSSP = rxdocGovTalk.createElement("SSP")
					xtxtSSP = rxdocGovTalk.createTextNode(FormatString(gdblEYUOtherPayments, "################0.00"))
				End If
				If vobjPay.BFSMP + vobjPay.SMP <> 0 Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUSMPYTD = vobjPay.BFSMP + vobjPay.SMP
					Else
						gdblEYUSMPYTD = vobjPay.SMP
					End If
					xeleSMP = rxdocGovTalk.createElement("SMP")
					xtxtSMP = rxdocGovTalk.createTextNode(FormatString(gdblEYUSMPYTD, "################0.00"))
				End If
				If vobjPay.BFSAP + vobjPay.SAP <> 0 Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUSAPYTD = vobjPay.BFSAP + vobjPay.SAP
					Else
						gdblEYUSAPYTD = vobjPay.SAP
					End If
					xeleSAP = rxdocGovTalk.createElement("SAP")
					xtxtSAP = rxdocGovTalk.createTextNode(FormatString(gdblEYUSAPYTD, "################0.00"))
				End If
				If vobjPay.BFSPP + vobjPay.SPP <> 0 Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUSPPYTD = vobjPay.BFSPP + vobjPay.SPP
					Else
						gdblEYUSPPYTD = vobjPay.SPP
					End If
					xeleSPP = rxdocGovTalk.createElement("SPP")
					xtxtSPP = rxdocGovTalk.createTextNode(FormatString(gdblEYUSPPYTD, "################0.00"))
				End If
				If vobjPay.BFSharedPL + vobjPay.SharedPL <> 0 Then
					If vblnCalculateEYUYTDFigures Then
						gdblEYUShPPYTD = vobjPay.BFSharedPL + vobjPay.SharedPL
					Else
						gdblEYUShPPYTD = vobjPay.SharedPL
					End If
					xeleSHPP = rxdocGovTalk.createElement("ShPP")
					xtxtShPP = rxdocGovTalk.createTextNode(FormatString(gdblEYUShPPYTD, "################0.00"))
				End If
			End If

			'add to employment element
			rxeleEmployee.appendChild(xeleEmployment)

			' rblnStarterDetailsAlreadySet is shared by reference across calls for the same
			' employee, so Starter is written at most once per submission.
			If xblnNewStarter And Not rblnStarterDetailsAlreadySet Then
				rblnStarterDetailsAlreadySet = True

				' xblnNewStarter can only be True when the join date lies inside the tax year, so
				' xeleStarter was created above.
				xeleEmployment.appendChild(xeleStarter)
				If Not xtxtStartDate Is Nothing Then
					xeleStartDate.appendChild(xtxtStartDate)
					xeleStarter.appendChild(xeleStartDate)
				End If
				If xblnP46StatementRequired Then
					If Not xtxtStarterDec Is Nothing Then
						xeleStarterDec.appendChild(xtxtStarterDec)
						xeleStarter.appendChild(xeleStarterDec)
					End If
				End If

				If Not xtxtStudentLoan Is Nothing Then
					xeleStudentLoan.appendChild(xtxtStudentLoan)
					xeleStarter.appendChild(xeleStudentLoan)
				End If
				'the xblnExPatStatementRequired section is also used (irrespective of the statement, a, b, or c)
				If xblnExPatStatementRequired Then
					If Not xeleSeconded Is Nothing Then
						xeleStarter.appendChild(xeleSeconded)
					End If
					If Not xtxtStayOver6Months Is Nothing Then
						xeleStayOver6Months.appendChild(xtxtStayOver6Months)
						xeleSeconded.appendChild(xeleStayOver6Months)
					End If
					If Not xtxtStayLessThan6Months Is Nothing Then
						xeleStayLessThan6Months.appendChild(xtxtStayLessThan6Months)
						xeleSeconded.appendChild(xeleStayLessThan6Months)
					End If
					If Not xtxtInOutUK Is Nothing Then
						xeleInOutUK.appendChild(xtxtInOutUK)
						xeleSeconded.appendChild(xeleInOutUK)
					End If
					If Not xtxtEEACommCit Is Nothing Then
						xeleEEACommCit.appendChild(xtxtEEACommCit)
						xeleSeconded.appendChild(xeleEEACommCit)
					End If
					If Not xtxtEPM6 Is Nothing Then
						xeleEPM6.appendChild(xtxtEPM6)
						xeleSeconded.appendChild(xeleEPM6)
					End If
				End If
				If Not xeleOccPension Is Nothing Then
					xeleStarter.appendChild(xeleOccPension)
				End If
				' Bereaved and Amount are only built inside the OccPension branch, so
				' xeleOccPension is set whenever they are.
				If Not xtxtBereaved Is Nothing Then
					xeleBereaved.appendChild(xtxtBereaved)
					xeleOccPension.appendChild(xeleBereaved)
				End If
				If Not xtxtAmount Is Nothing Then
					xeleAmount.appendChild(xtxtAmount)
					xeleOccPension.appendChild(xeleAmount)
				End If
			End If

			If Not xtxtPayId Is Nothing Then
				xelePayId.appendChild(xtxtPayId)
				xeleEmployment.appendChild(xelePayId)
			End If

			If Not xtxtLeavingDate Is Nothing Then
				xeleLeavingDate.appendChild(xtxtLeavingDate)
				xeleEmployment.appendChild(xeleLeavingDate)
			End If

			' xelePayment is always created above. The check only guards the append.
			If Not xelePayment Is Nothing Then
				xeleEmployment.appendChild(xelePayment)
			End If

			If Not xtxtTaxCode Is Nothing Then
				xeleTaxCode.appendChild(xtxtTaxCode)
				xelePayment.appendChild(xeleTaxCode)
			End If

			If Not xtxtTaxablePay Is Nothing Then
				xeleTaxablePay.appendChild(xtxtTaxablePay)
				xelePayment.appendChild(xeleTaxablePay)
			End If

			If Not xtxtEmpeePenContribnsPaid Is Nothing Then
				xeleEmpeePenContribnsPaid.appendChild(xtxtEmpeePenContribnsPaid)
				xelePayment.appendChild(xeleEmpeePenContribnsPaid)
			End If

			If Not xtxtEmpeePenContribnsNotPaid Is Nothing Then
				xeleEmpeePenContribnsNotPaid.appendChild(xtxtEmpeePenContribnsNotPaid)
				xelePayment.appendChild(xeleEmpeePenContribnsNotPaid)
			End If

			If Not xtxtStudentLoanRecovered Is Nothing Then
				xeleStudentLoanRecovered.appendChild(xtxtStudentLoanRecovered)
				xelePayment.appendChild(xeleStudentLoanRecovered)
			End If

			If Not xtxtTax Is Nothing Then
				xeleTax.appendChild(xtxtTax)
				xelePayment.appendChild(xeleTax)
			End If

			If Not xtxtSMP Is Nothing Then
				xeleSMP.appendChild(xtxtSMP)
				xelePayment.appendChild(xeleSMP)
			End If

			If Not xtxtSPP Is Nothing Then
				xeleSPP.appendChild(xtxtSPP)
				xelePayment.appendChild(xeleSPP)
			End If

			If Not xtxtSAP Is Nothing Then
				xeleSAP.appendChild(xtxtSAP)
				xelePayment.appendChild(xeleSAP)
			End If

			If Not xtxtShPP Is Nothing Then
				xeleSHPP.appendChild(xtxtShPP)
				xelePayment.appendChild(xeleSHPP)
			End If

			' Year-to-date mode makes the NI figures run from period 1. vlngPeriodStart is passed
			' by value, so the caller's value is unchanged.
			If vblnCalculateEYUYTDFigures Then vlngPeriodStart = 1
			' With an EYU key, the NI section is built from that record. Without one, a bulk EYU
			' run writes no NI section here.
			If vlngPKEYU > 0 Then
				CreateEYUEmploymentNILettersAndValuesFor1Ee( _
						rxdocGovTalk, xeleEmployment, vobjEmployee, _
						vlngPKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd, _
						vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet, vblnCalculateEYUYTDFigures, _
						vlngPKEYU)
			Else
				If Not modDeclarations.gobjGlobalData.BulkEYU Then
					CreateEYUEmploymentNILettersAndValues( _
							rxdocGovTalk, xeleEmployment, vobjEmployee, _
							vlngPKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd, _
							vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet, vblnCalculateEYUYTDFigures)
				End If
			End If

			' Only a saved pay record (positive key) is linked to this submission's log.
			If vobjPay.PKPay > 0 Then
				vobjPay.FKRTILog = vlngPKRTILog
				'** Update pay record's key to RTI element
				CreateEYUEmployment1617 = modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("Pay", vobjPay)
			End If

			'** Update the EYU record's key to the RTI Log record just created
			If vlngPKEYU > 0 Then
				' The EYU record is linked to the log so it is known to have been submitted.
				xobjEYU.FKRTILog = vlngPKRTILog
				CreateEYUEmployment1617 = modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("EYU", xobjEYU)
			End If


			xobjEmployee = Nothing

			Exit Function

		Catch ex As Exception
			Dim errLog As ErrObject = Err()

			' Errors raised under the bare project source are relabelled with this module and
			' method name before display. The function then returns False.
			CreateEYUEmployment1617 = False
			If UCase(errLog.Source) = "NORSAVEL" Then errLog.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)

			errLog = Nothing

		End Try
	End Function

End Module
