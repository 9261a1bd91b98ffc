Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports DORVAVO.Datasets.Standard
Imports GalneRen.Generic.Constants
Imports GalneRen.SharedData

Partial Module modProcessing
#Region "Date Functions"

	''' <summary>
	''' Returns the day count from 31/12/1951, so 01/01/1952 gives 1 and 31/12/1951 gives 0. Dates
	''' before the start give negative numbers.
	''' </summary>
	Public Function CDate2Julian(ByRef MyDate As Date) As Integer

		'Converts a gregorian date (dd/mm/yyyy) into a day number counted from 31/12/1951

		On Error GoTo ErrHandler

		Dim m_c_dtmJuStart As Date = DateSerial(1951, 12, 31)

		Return CInt(FormatString(CStr(MyDate.ToOADate - m_c_dtmJuStart.ToOADate), "000"))

ErrHandler:
		With Err
			' This function renames the error source only when it equals "COMPANY IMPORT", unlike
			' the other routines here, which compare against the application title.
			If UCase(.Source) = "COMPANY IMPORT" Then .Source = "modProcessing.CDate2Julian"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "Autoenrol Pension Functions"

	''' <summary>
	''' Returns the result of the last insert attempted, or False if the company row is not found or
	''' no date qualifies.
	''' </summary>
	Private Function InsertAEHistoryfromEmployee(vlngFKEmployee As Integer, vlngFKLUPayFrequency As Integer, vlngPKCompany As Integer, vobjSourceEmployee As clsSourceEmployee, ByRef rblnOptedOut As Boolean) As Boolean
		'This function inserts one or more records into the AEHistory table
		Dim objAEHistory As New clsAutoEnrolHistory
		Dim objAEHistorys As New clsAutoEnrolHistorys
		Dim objPay As New BRASAVEL.clsPay
		Dim objCompany As New BRASAVEL.clsCompany
		Dim blnReturn As Boolean
		Dim bln7867Company As Boolean = False
		Dim tblCompany As dstCompany.tblCompanyRow
		Dim tblCompanyDT As New dstCompany.tblCompanyDataTable
		Dim blnInsertAEHistory As Boolean

		On Error GoTo ErrHandler

		' Rows(0) below assumes that a True result from GetCompanyRow means at least one row was
		' loaded.
		If objCompany.GetCompanyRow(vlngPKCompany, tblCompanyDT) Then

			tblCompany = CType(tblCompanyDT.Rows(0), dstCompany.tblCompanyRow)

			bln7867Company = tblCompany.blnAllowTalmevikToAssessWorkers

			' One entity object is reused for every insert, so each block must set every field
			' itself before inserting.
			With objAEHistory
				'If the employee has an Opt In Enrolment Date then create a AEHistory record of AutoEnrolType 2, 'Opt-in Enrolment Date'...
				If IsDate(vobjSourceEmployee.OptInEnrolment) Then
					' Dates not later than the default column value count as empty, so no record
					' is created for them.
					If (vobjSourceEmployee.OptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE And vobjSourceEmployee.ActiveAEPension = True) Then
						blnInsertAEHistory = True
						.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn
						.TypeDate = vobjSourceEmployee.OptInEnrolment
						.PertinentDate = vobjSourceEmployee.OptInEnrolment
						.FKEmployee = vlngFKEmployee
						.FKpay = -1
						.Created = Now
						.Modified = Now
						'Insert the AEHistory record...
						blnReturn = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAEHistory, -1)
					End If
				End If
				'If the employee has a Contractual Enrolment Date then create a AEHistory record of AutoEnrolType 10, 'Contractual Enrolment Date'...
				If IsDate(vobjSourceEmployee.ContractualEnrolment) Then
					If (vobjSourceEmployee.ContractualEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE And vobjSourceEmployee.ActiveAEPension = True) Then
						blnInsertAEHistory = True
						.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled
						.TypeDate = vobjSourceEmployee.ContractualEnrolment
						.PertinentDate = vobjSourceEmployee.ContractualEnrolment
						.FKEmployee = vlngFKEmployee
						.FKpay = -1
						.Created = Now
						.Modified = Now
						'Insert the AEHistory record...
						blnReturn = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAEHistory, -1)
					End If
				End If
				'If the employee has a Jobholder Opt Out Date then create a AEHistory record of AutoEnrolType 7, 'Jobholder Opt Out Date'...
				If IsDate(vobjSourceEmployee.JobholderOptOut) Then
					' Opt-out needs ActiveAEPension to be False, while opt-in and contractual need
					' it to be True, so an opt-out record is never written together with either of
					' the others.
					If (vobjSourceEmployee.JobholderOptOut > clsDefaultColumnValues.dtm_DEFAULT_VALUE And vobjSourceEmployee.ActiveAEPension = False) Then
						blnInsertAEHistory = True
						.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment
						.TypeDate = vobjSourceEmployee.JobholderOptOut
						.PertinentDate = vobjSourceEmployee.JobholderOptOut
						.FKEmployee = vlngFKEmployee
						.FKpay = -1
						.Created = Now
						.Modified = Now
						'Insert the AEHistory record...
						blnReturn = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAEHistory, -1)
					End If
				End If
			End With
		End If

		objAEHistory = Nothing

		Return blnReturn

ErrHandler:
		With Err
			If UCase(.Source) = "COMPANY IMPORT" Then .Source = "modProcessing.InsertAEHistoryfromBF"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "System Functions"

	''' <summary>
	''' Returns True only when a match is found. For a blank description the result of the additions
	''' query is returned instead, with the key left at -1.
	''' </summary>
	Public Function IdentifyAdditionDeduction(vlngPKCompany As Integer, vstrShortDescription As String, ByRef rlngPKAdditionDeduction As Integer) As Boolean

		'This function checks whether the Addition/Deduction record for the current short description exists
		'in the AdditionDeduction table.

		On Error GoTo ErrHandler

		rlngPKAdditionDeduction = -1

		Dim strAddDed As String = Trim(vstrShortDescription)
		Dim objAdditionDeductions As clsAdditionDeductions
		Dim objDeductions As clsAdditionDeductions
		Dim blnContinue As Boolean
		Dim intX As Integer

		'- Firstly check through the Additions for the company.
		objAdditionDeductions = New clsAdditionDeductions
		' Additions are searched before deductions, so when both share a short description the
		' addition's key is returned.
		blnContinue = gobjVELRERIX.TorteTecSelectAdditionsForCompany(vlngPKCompany, objAdditionDeductions)

		If strAddDed <> "" Then
			blnContinue = False
			'-- Run through all the Addition/Deduction records identified for the Company to find a match on ShortDesc.
			For intX = 1 To objAdditionDeductions.Count
				With objAdditionDeductions(intX)
					' The match is exact and case-sensitive. Only the input is trimmed, not the
					' stored ShortDesc.
					If .ShortDesc = strAddDed Then
						rlngPKAdditionDeduction = .PKAdditionDeduction
						blnContinue = True
						Exit For
					End If
				End With
			Next intX
			' Deductions are loaded only when no addition matched.
			If Not blnContinue Then
				'-- No matching Addition, so check through the Deductions for the company.
				objDeductions = New clsAdditionDeductions
				blnContinue = gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngPKCompany, objDeductions)
				'-- Run through all the Addition/Deduction records identified for the Company to find a match on ShortDesc.
				For intX = 1 To objDeductions.Count
					With objDeductions(intX)
						If .ShortDesc = strAddDed Then
							rlngPKAdditionDeduction = .PKAdditionDeduction
							blnContinue = True
							Exit For
						End If
					End With
				Next intX
			End If
		Else
		End If

		Return blnContinue

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyAdditionDeduction"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Returns True only for a real GL code match. A False result can still come with a key, taken
	''' from the company's "None" record.
	''' </summary>
	Public Function IdentifyGeneralLedgerRecord(vlngPKCompany As Integer, vstrUdtGLCode As String, vcolGeneralLedgers As clsGeneralLedgers, ByRef rlngPKGeneralLedger As Integer) As Boolean

		'This function checks whether the GeneralLedger record for the current GL Code already exists
		'in the GeneralLedger collection clsGeneralLedgers. If it does not, the company's 'None' GeneralLedger record is used

		On Error GoTo ErrHandler

		rlngPKGeneralLedger = -1

		Dim strGL As String = Trim(vstrUdtGLCode)
		Dim objGeneralLedger As clsGeneralLedger
		Dim blnContinue As Boolean
		Dim intX As Integer

		If strGL <> "" Then
			'-- Run through all the GeneralLedger records identified for the Company.
			For intX = 1 To vcolGeneralLedgers.Count
				objGeneralLedger = vcolGeneralLedgers(intX)
				If objGeneralLedger.GLCode = strGL Then
					rlngPKGeneralLedger = objGeneralLedger.PKGeneralLedger
					blnContinue = True
					Exit For
				End If
				objGeneralLedger = Nothing
			Next intX
		Else
			'-- Apparently this is allowed!
		End If


		' A blank or unmatched code falls back to the company's "None" ledger record.
		If rlngPKGeneralLedger = -1 Then
			Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, rlngPKGeneralLedger)
		End If

		Return blnContinue

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyGeneralLedgerRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function IdentifyLUBACSFileFormatRecord(vlngBACSFileFormat As Integer, vcolLUBACSFileFormats As clsLUBACSFileFormats, ByRef rlngPKLUBACSFileFormat As Integer) As Boolean

		'This function checks whether the BACSFileFormat record for the current tudtPayMethDetails.BACS File Format already exists
		'in the BACSFileFormat collection clsLUBACSFileFormats. If it does not, the first BACSFileFormat record is used

		Dim objLUBACSFileFormat As clsLUBACSFileFormat
		Dim blnReturn As Boolean
		Dim intX As Integer
		Dim strSearchFor As String = ""

		On Error GoTo ErrHandler

		rlngPKLUBACSFileFormat = -1

		' An unlisted format value leaves the search text empty, so it normally falls through to
		' the first record.
		Select Case vlngBACSFileFormat
			Case qgBACSFormatEnum.qgNone
				strSearchFor = "(None)"
			Case qgBACSFormatEnum.qgStandard
				strSearchFor = "Standard Format"
			Case qgBACSFormatEnum.qgBarclays
				strSearchFor = "Barclays Business Master Format"
			Case qgBACSFormatEnum.qgWebBACS
				strSearchFor = "Web BACS"
			Case qgBACSFormatEnum.qgBACSGENIE
				strSearchFor = "BACS Genie"
		End Select

		For intX = 1 To vcolLUBACSFileFormats.Count
			objLUBACSFileFormat = vcolLUBACSFileFormats(intX)
			If objLUBACSFileFormat.BACSFileFormat = strSearchFor Then
				rlngPKLUBACSFileFormat = objLUBACSFileFormat.PKLUBACSFileFormat
				blnReturn = True
				Exit For
			End If
			objLUBACSFileFormat = Nothing
		Next intX

		If rlngPKLUBACSFileFormat = -1 Then
			' The collection is 1-based and must hold at least one record, otherwise this index
			' fails.
			rlngPKLUBACSFileFormat = vcolLUBACSFileFormats(1).PKLUBACSFileFormat
			blnReturn = False

		End If

		Return blnReturn

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyLUBACSFileFormatRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function IdentifyLUNICodeRecord(vstrUdtNICode As String, vcolLUNICodes As clsLUNICodes, ByRef rlngPKLUNICode As Integer) As Boolean

		'This function checks whether the NICode record for the current tudtPayDetails.NI Code already exists
		'in the NICode collection clsLUNICodes. If it does not, the first NICode record is used

		On Error GoTo ErrHandler

		rlngPKLUNICode = -1

		Dim strNI As String = Trim(vstrUdtNICode)
		Dim objLUNICode As clsLUNICode
		Dim blnReturn As Boolean
		Dim intX As Integer

		For intX = 1 To vcolLUNICodes.Count
			objLUNICode = vcolLUNICodes(intX)
			' Only the first character of the stored code is compared, so an input longer than one
			' character can never match. The first record whose letter matches wins.
			If Left(objLUNICode.NICode, 1) = strNI Then
				rlngPKLUNICode = objLUNICode.PKLUNICode
				blnReturn = True
				Exit For
			End If
			objLUNICode = Nothing
		Next intX

		If rlngPKLUNICode = -1 Then
			rlngPKLUNICode = vcolLUNICodes(1).PKLUNICode
			blnReturn = False
		End If

		Return blnReturn

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyLUNICodeRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function IdentifyLUPayFrequencyRecord(vstrSourcePayFrequency As String, vcolLUPayFrequencys As clsLUPayFrequencys, ByRef rlngPKLUPayFrequency As Integer) As Boolean

		'This function checks whether the PayFrequency record for the current SourceEmployee.PayFrequency already exists
		'in the PayFrequency collection LUPayFrequencys. If it does not, the first PayFrequency record is used

		Dim objLUPayFrequency As clsLUPayFrequency
		Dim blnReturn As Boolean
		Dim intX As Integer
		Dim strSearchFor As String = ""

		On Error GoTo ErrHandler

		rlngPKLUPayFrequency = -1

		' The case labels are case-sensitive. Any value not listed leaves the search text empty
		' and leaves gobjGlobalData.PayFrequency unchanged from an earlier call.
		Select Case vstrSourcePayFrequency
			Case "M", "Monthly"
				strSearchFor = "Monthly"
				' The global frequency is set here even when no lookup record matches below.
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequencyMonthly
			Case "W", "Weekly"
				strSearchFor = "Weekly"
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequencyWeekly
			Case "2", "2-weekly"
				strSearchFor = "2-weekly"
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequency2Weekly
			Case "4", "4-weekly"
				strSearchFor = "4-weekly"
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequency4Weekly
			Case "Q", "Quarterly"
				strSearchFor = "Quarterly"
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequencyQuarterly
			Case "H", "Half-Yearly"
				strSearchFor = "Half-Yearly"
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequencyHalfYearly
			Case "A", "Annual"
				strSearchFor = "Annual"
				gobjGlobalData.PayFrequency = modMain.qgPayFrequencyEnum.qgPayFrequencyAnnually
		End Select

		For intX = 1 To vcolLUPayFrequencys.Count
			objLUPayFrequency = vcolLUPayFrequencys(intX)
			If objLUPayFrequency.PayFrequency = strSearchFor Then
				rlngPKLUPayFrequency = objLUPayFrequency.PKLUPayFrequency
				' PKPayFrequency is only updated on a match. After a fallback it keeps whatever
				' value an earlier call stored.
				gobjGlobalData.PKPayFrequency = objLUPayFrequency.PKLUPayFrequency
				blnReturn = True
				Exit For
			End If
			objLUPayFrequency = Nothing
		Next intX

		' Falls back to the first record. blnReturn stays False, so callers can tell a fallback
		' from a real match.
		If rlngPKLUPayFrequency = -1 Then
			rlngPKLUPayFrequency = vcolLUPayFrequencys(1).PKLUPayFrequency
		End If

		Return blnReturn

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyLUPayFrequencyRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function IdentifyLUAEOIssuingBodyRecord(vstrAEOIssuingBody As String, vcolLUAEOIssuingBodys As clsLUAEOIssuingBodys, ByRef rlngPKLUAEOIssuingBody As Integer) As Boolean

		'This function checks whether the AEOIssuingBody record for the current Worker's AEOIssuingBody already exists
		'in the LUAEOIssuingBody collection clsLUAEOIssuingBodys. If it does not, the first LUAEOIssuingBody record is used

		Dim objLUAEOIssuingBody As clsLUAEOIssuingBody
		Dim blnReturn As Boolean
		Dim intX As Integer

		On Error GoTo ErrHandler

		rlngPKLUAEOIssuingBody = -1

		For intX = 1 To vcolLUAEOIssuingBodys.Count
			objLUAEOIssuingBody = vcolLUAEOIssuingBodys(intX)
			' The comparison ignores case, but neither value is trimmed.
			If UCase(objLUAEOIssuingBody.AEOIssuingBody) = UCase(vstrAEOIssuingBody) Then
				rlngPKLUAEOIssuingBody = objLUAEOIssuingBody.PKLUAEOIssuingBody
				blnReturn = True
				Exit For
			End If
			objLUAEOIssuingBody = Nothing
		Next intX

		If rlngPKLUAEOIssuingBody = -1 Then
			rlngPKLUAEOIssuingBody = vcolLUAEOIssuingBodys(1).PKLUAEOIssuingBody
			blnReturn = False
		End If

		Return blnReturn

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyLUAEOIssuingBodyRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function SelectLUAEOIssuingBodyRecords(ByRef rcolLUAEOIssuingBodys As clsLUAEOIssuingBodys) As Boolean

		On Error GoTo ErrHandler

		' Loads every issuing body row. IdentifyLUAEOIssuingBodyRecord needs this collection to
		' hold at least one row.
		Return gobjVELRERIX.TorteTecSelectEntities(
				"LUAEOIssuingBody",
				clsQTACBL.TorteTecFieldSelectionEnum.qAllFields,
				rcolLUAEOIssuingBodys,
				Nothing,
				Nothing)

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.SelectLUAEOIssuingBodyRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function IdentifyLUPaymentMethodRecord(vlngUdtPaymentMethod As Integer, vcolLUPaymentMethods As clsLUPaymentMethods, ByRef rlngPKLUPaymentMethod As Integer) As Boolean

		'This function checks whether the PaymentMethod record for the current tudtPayDetails.PaymentMethod already exists
		'in the PaymentMethod collection clsLUPaymentMethods. If it does not, the first PaymentMethod record is used

		Dim objLUPaymentMethod As clsLUPaymentMethod
		Dim blnReturn As Boolean
		Dim intX As Integer
		Dim strSearchFor As String = ""

		On Error GoTo ErrHandler

		rlngPKLUPaymentMethod = -1

		' UCase turns the number into a string. Under Option Strict Off it is converted back for
		' comparison with the integer cases, so only values 1 to 8 are recognised.
		Select Case UCase(vlngUdtPaymentMethod)
			Case 1
				strSearchFor = "Cash"
			Case 2
				strSearchFor = "Cheque"
			Case 3
				strSearchFor = "Giro"
			Case 4
				strSearchFor = "BOBS"
			Case 5
				strSearchFor = "Autopay"
			Case 6
				strSearchFor = "BACS"
			Case 7
				strSearchFor = "Faxpay"
			Case 8
				strSearchFor = "Telepay"
		End Select

		For intX = 1 To vcolLUPaymentMethods.Count
			objLUPaymentMethod = vcolLUPaymentMethods(intX)
			If objLUPaymentMethod.PaymentMethod = strSearchFor Then
				rlngPKLUPaymentMethod = objLUPaymentMethod.PKLUPaymentMethod
				blnReturn = True
				Exit For
			End If
			objLUPaymentMethod = Nothing
		Next intX

		If rlngPKLUPaymentMethod = -1 Then
			' Codes outside 1 to 8, and names missing from the lookup, both fall back to the first
			' record and return False.
			rlngPKLUPaymentMethod = vcolLUPaymentMethods(1).PKLUPaymentMethod
			blnReturn = False
		End If

		Return blnReturn

ErrHandler:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyLUPaymentMethodRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function


#End Region

End Module
