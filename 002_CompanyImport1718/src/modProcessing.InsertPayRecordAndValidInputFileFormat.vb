' Builds the first Pay record and its PayNI rows for an imported employee, maps an AEO type text
' to a lookup key, and checks that a named input CSV exists and has valid fields. InsertPayRecord
' reads the tax year and pay frequency from gobjGlobalData and writes through gobjVELRERIX. It
' then reads the new Pay key back, so the PayNI rows can point at that Pay record.
' IdentifyLUAEORecord and ValidInputFileFormat each work alone. Both send any runtime error back
' to the caller after tagging it with their own name.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports CompanyImport1718.modRoutines
Imports CompanyImport1718.modFile
Imports CompanyImport1718.modMain
Imports CompanyImport1718.modEnums
Imports CompanyImport1718.modDeclarations
Imports VELRERIX

Partial Module modProcessing

	''' <summary>
	''' Writes one Pay record for the employee, then one PayNI row for each item in
	''' vcolEmployeeBFNIs. The return value is False if any PayNI insert fails. If the collection
	''' is empty, it shows the Pay insert.
	''' </summary>
	Private Function InsertPayRecord(ByVal vlngFKEmployee As Integer, ByRef vobjEmployee As clsEmployee, ByVal vlngTaxWM As Integer, ByRef vobjEmployeeBF As clsEmployeeBF, ByRef vobjEmployeeBFNI As clsEmployeeBFNI, ByRef rlngPKPay As Integer, ByRef vcolEmployeeBFNIs As clsEmployeeBFNIs) As Boolean

		Dim objPays As clsPays
		Dim objPay As clsPay
		Dim objPayNI As clsPayNI
		Dim objEmployeeBFNI As clsEmployeeBFNI
		Dim lngPKPay As Integer
		Dim udtPayFrequency As qgPayFrequencyEnum
		Dim udtServerPayFrequency As qgPayFrequencyEnum
		Dim lngNoWksPay As Integer
		Dim dblBFUP2LELEarn As Double
		Dim dblBFLELToETEarn As Double
		Dim dblBFET2UELEarn As Double
		Dim dblBFUAP2UELEarn As Double
		Dim dblBFAboveELEarn As Double
		Dim dblBFNITot As Double
		Dim dblNIEE As Double
		Dim dblBFNIER As Double
		Dim dblTotalEeSCRebate As Double
		Dim dblTotalErSCRebate As Double
		Dim dblTotalSCRebates As Double

		'------------------------------------------------------------------------
		' First add record to Pays for employee
		'------------------------------------------------------------------------
		objPay = New clsPay

		With objPay
			.FKEmployee = vlngFKEmployee

			.FKDivision = vobjEmployee.FKDivision
			.FKDepartment = vobjEmployee.FKDepartment
			.FKLocation = vobjEmployee.FKLocation

			.FKLUTaxYear = gobjGlobalData.PKLUTaxYear

			.FKLUPayFrequency = gobjGlobalData.PKPayFrequency
			.FKLUNICode = vobjEmployee.FKLUNICode
			.FKLUPaymentMethod = vobjEmployee.FKLUPaymentMethod
			.QPayMode = True

			.TaxWM = vobjEmployee.CurTaxPeriodWM
			.PayWM = vobjEmployee.CurTaxPeriodWM
			' This first value of 1 is only provisional; the pay frequency Select below replaces
			' it before BasicPay is worked out.
			lngNoWksPay = 1
			.NoWksPay = lngNoWksPay
			' PayDate has to be set here, ahead of the basic pay logic, because the 2017/2018 pro
			' rata case calls WorkingDaysInMonth(.PayDate).
			.PayDate = GetPayDate(.PayWM)
			.TaxCode = vobjEmployee.CurTaxCode
			.CumulativeTaxBasis = vobjEmployee.CumulativeTaxBasis
			.Director = vobjEmployee.Director
			.DirectorDate = vobjEmployee.DirectorDate
			.P45GP = 0
			.P45Tax = 0

			.BFSSP = 0
			.BFSMP = 0
			.BFSAP = 0
			.BFOSPP = 0
			.BFSharedPL = 0
			.BFSLoan = 0
			.BFWFTC = 0
			.BFKTax = 0
			.BFRound = 0
			.BFHolsTaken = 0
			' For weekly-style frequencies the value counts weeks per period (1, 2 or 4). For
			' calendar-style frequencies it counts months per period (monthly 1, quarterly 3, half
			' yearly 6, annually 12). The basic pay formulas below depend on that difference.
			Select Case gobjGlobalData.PayFrequency
				Case qgPayFrequencyEnum.qgPayFrequencyWeekly
					lngNoWksPay = 1
				Case qgPayFrequencyEnum.qgPayFrequency2Weekly
					lngNoWksPay = 2
				Case qgPayFrequencyEnum.qgPayFrequency4Weekly
					lngNoWksPay = 4
				Case qgPayFrequencyEnum.qgPayFrequencyMonthly
					lngNoWksPay = 1
				Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
					lngNoWksPay = 3
				Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
					lngNoWksPay = 6
				Case qgPayFrequencyEnum.qgPayFrequencyAnnually
					lngNoWksPay = 12
			End Select
			.NoWksPay = lngNoWksPay
			Select Case gobjGlobalData.PayFrequency
				' Here PayRate is a per-week figure. A salaried 2-weekly employee with PayRate 500
				' gets BasicPay 1000. An hourly one with StdHours 37.5 and PayRate 10 gets
				' BasicHrs 75 and BasicPay 750.
				Case qgPayFrequencyEnum.qgPayFrequencyWeekly, qgPayFrequencyEnum.qgPayFrequency2Weekly, qgPayFrequencyEnum.qgPayFrequency4Weekly
					If vobjEmployee.Salaried Then
						.BasicHrs = 0
						.BasicRate = 0
						.BasicPay = vobjEmployee.PayRate * .NoWksPay
					Else
						.BasicHrs = vobjEmployee.StdHours * .NoWksPay
						.BasicRate = vobjEmployee.PayRate
						.BasicPay = .BasicHrs * .BasicRate
					End If
				' Here PayRate and StdHours are annual figures, split by the number of periods in
				' a year, which is 12 / lngNoWksPay. For example, a 30000 salary gives 2500
				' monthly (12/1), 7500 quarterly (12/3) and 30000 annually (12/12).
				Case qgPayFrequencyEnum.qgPayFrequencyMonthly, qgPayFrequencyEnum.qgPayFrequencyQuarterly, qgPayFrequencyEnum.qgPayFrequencyHalfYearly, qgPayFrequencyEnum.qgPayFrequencyAnnually
					If vobjEmployee.Salaried Then
						' Pro rata applies only when all three conditions hold: pro rata first
						' payment is flagged, the employee has no earlier pay period (LastPayWM
						' below 1), and the frequency is monthly. Other frequencies always take
						' the plain annual split.
						If vobjEmployee.ProRataFirstPayment And vobjEmployee.LastPayWM < 1 And gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly Then
							.BasicHrs = 0
							.BasicRate = 0
							Select Case vobjEmployee.ProRataCalculationType
								Case 0
									' definition was wrong
									.BasicPay = vobjEmployee.PayRate / 365 * vobjEmployee.ProRataDaysWorked
								' Example: PayRate 26000 and 10 days worked gives 26000 / 260 * 10
								' = 1000.
								Case 1
									' latest legislation 365 days has changed to 260 ( working days in a year )
									.BasicPay = vobjEmployee.PayRate / 260 * vobjEmployee.ProRataDaysWorked
								' Example: PayRate 24000, 10 days worked and 20 working days in
								' the pay month gives 24000 / 12 * (10 / 20) = 1000.
								Case 2
									' new legislation 2017/2018
									.BasicPay = vobjEmployee.PayRate / 12 * (vobjEmployee.ProRataDaysWorked / WorkingDaysInMonth(.PayDate))
							End Select
						Else
							.BasicHrs = 0
							.BasicRate = 0
							.BasicPay = vobjEmployee.PayRate / (12 / lngNoWksPay)
						End If
					Else
						.BasicHrs = vobjEmployee.StdHours / (12 / lngNoWksPay)
						.BasicRate = vobjEmployee.PayRate
						.BasicPay = .BasicHrs * .BasicRate
					End If
			End Select

			' ProRata should always be set at zero
			.ProRataDaysWorked = 0
			' Any pro rata adjustment is already included in BasicPay above, so the stored record
			' carries no days for a later run to pro rate again.
			.ProRataDaysInPeriod = 0

			.SSPDays = 0
			.SSPAmount = 0
			.SSPStdDays = -1
			.SSPBasicAdj = 0

			' The statutory payments, student loan and gross come straight from the
			' brought-forward import, so this record holds the figures already paid rather than a
			' fresh calculation.
			.SSP = vobjEmployeeBF.SSP
			.SMP = vobjEmployeeBF.SMP
			.SAP = vobjEmployeeBF.SAP
			.OSPP = vobjEmployeeBF.OSPP
			.SharedPL = vobjEmployeeBF.ShPP
			.SMPReclaim = 0
			.HolDays = 0
			.CalculateStudentLoan = False
			.SLoanDedn = vobjEmployeeBF.SLoan
			.NICars = 0
			.TaxGrs = vobjEmployeeBF.GP

			' All the NI accumulators are reset first, then the ones with a matching BF field are
			' filled. The LEL-to-ET and ET-to-UEL bands stay at zero because the BF NI source
			' supplies no figure for them.
			dblBFUP2LELEarn = 0
			dblBFLELToETEarn = 0
			dblBFET2UELEarn = 0
			dblBFUAP2UELEarn = 0
			dblBFAboveELEarn = 0
			dblBFNITot = 0
			dblNIEE = 0
			dblBFNIER = 0
			dblTotalEeSCRebate = 0
			dblTotalErSCRebate = 0
			dblTotalSCRebates = 0

			' assign BF figures to earnings values
			dblBFUP2LELEarn = vobjEmployeeBFNI.UpToLELEarnings
			dblBFLELToETEarn = 0
			dblBFET2UELEarn = 0
			dblBFUAP2UELEarn = vobjEmployeeBFNI.UAP2UEL
			dblBFAboveELEarn = vobjEmployeeBFNI.AboveUEL
			dblNIEE = vobjEmployeeBFNI.NIEe
			dblBFNIER = vobjEmployeeBFNI.NIEr
			' The total is employee plus employer NI. For example, NIEe 120 and NIEr 140 give
			' NITotal 260.
			dblBFNITot = dblNIEE + dblBFNIER
			dblTotalEeSCRebate = vobjEmployeeBFNI.NIEeRebate
			dblTotalErSCRebate = vobjEmployeeBFNI.NIErRebate

			.NITotal = dblBFNITot
			.NIEE = dblNIEE
			.NIER = dblBFNIER
			.NIEeRebate = dblTotalEeSCRebate
			.NIErRebate = dblTotalErSCRebate

			.Tax = vobjEmployeeBF.Tax
			.NIEeRefund = 0
			.NIErRefund = 0
			.NIRefundNICode = ""
			.NetPay = vobjEmployeeBF.NetPay

			.PayForPeriod = 0
			.PayCF = 0
			.CFPeriods = -1
			.KTaxUnpaid = 0

			' update Take Home Pay fields
			.TaxGrs = vobjEmployeeBF.TaxGrs
			.GrossPay = vobjEmployeeBF.GP
			.TaxCredits = vobjEmployeeBF.WFTC
			.PensionDeductions = 0
			.OtherDeductions = 0
			.CFRound = 0
			.GrossToNet = True
			.ExactNICMethod = True

			.PayStatus = 3
			.FKPayBackProcessFirst = -1
			.FKPayBackProcessPrevious = -1
			.FKPayBackProcessNext = -1
			.CreationDate = Now
			.ReportsIgnore = False
		End With

		' The function result is set from the Pay insert first. The PayNI loop only runs after a
		' successful insert, and can only lower the result to False.
		InsertPayRecord = gobjVELRERIX.TorteTecInsertEntity("Pay", objPay, -1)

		If InsertPayRecord Then

			objPays = New clsPays
			' The key of the Pay row just inserted is read back by selecting the latest Pay entity
			' and taking item 1. If this select returns False, lngPKPay stays 0 and rlngPKPay
			' keeps the value passed in.
			If gobjVELRERIX.TorteTecSelectEntityLatest("Pay", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objPays) Then
				lngPKPay = objPays.Item(1).PKPay

				' access variable passed by reference
				rlngPKPay = lngPKPay
			End If

			'Add new record to PayNI for employee
			'-----------------------------------
			For Each objEmployeeBFNI In vcolEmployeeBFNIs.CollectionObj
				' A new clsPayNI is created on each pass, so no values carry over from the
				' previous NI code.
				objPayNI = New clsPayNI

				With objPayNI
					.FKPay = lngPKPay
					.FKLUNICode = objEmployeeBFNI.FKLUNICode

					' default 0 to all columns
					.BFNIEarnings = 0
					.BFNIGrs = 0
					.BFUP2LELEarn = 0
					.BFLEL2ETEarn = 0
					.BFLEL2EeTEarn = 0
					.BFEeT2ErTEarn = 0
					.BFErT2UELEarn = 0
					.BFET2UELEarn = 0
					.BFET2UAP = 0
					.BFUAP2UEL = 0
					.BFAboveUELEarn = 0
					.BFNIEE = 0
					.BFNIER = 0
					.BFNITotal = 0
					.BFNIEeRebate = 0
					.BFNIErRebate = 0
					.BFCOutEarn = 0
					.BFCOutContributions = 0

					.NIEarnings = objEmployeeBFNI.NIEarnings
					.NIGrs = objEmployeeBFNI.NIGross
					.UP2LELEarn = objEmployeeBFNI.UpToLELEarnings
					.LEL2ETEarn = 0
					.LEL2EeTEarn = 0
					.EeT2ErTEarn = 0
					.ErT2UELEarn = 0
					.ET2UELEarn = 0
					.ET2UAP = 0
					.UAP2UEL = objEmployeeBFNI.UAP2UEL
					.AboveUELEarn = objEmployeeBFNI.AboveUEL
					.NIEE = objEmployeeBFNI.NIEe
					.NIER = objEmployeeBFNI.NIEr
					' NITotal is worked out as employee plus employer NI, the same way as on the
					' Pay row, rather than read from the import.
					.NITotal = objEmployeeBFNI.NIEe + objEmployeeBFNI.NIEr
					.NIEeRebate = objEmployeeBFNI.NIEeRebate
					.NIErRebate = objEmployeeBFNI.NIErRebate
					.NIHolAmt = 0
					.COutEarn = 0
					.COutContributions = 0
					.NIEeRefund = 0
					.NIErRefund = 0
					.NIRefundNICode = ""

					' STGreaterThanPT picks which band layout to fill: LEL, primary threshold,
					' secondary threshold, then UEL; or LEL, secondary threshold, primary
					' threshold, then UAP. Only the columns for the chosen layout are assigned.
					If gobjGlobalData.STGreaterThanPT Then
						.LELToPriTEarn = objEmployeeBFNI.LELToPriTEarnings
						.PriTToSecTEarn = objEmployeeBFNI.PriTToSecTEarnings
						.SecTToUAPEarn = objEmployeeBFNI.SecTToUAPEarnings
						.SecT2UEL = objEmployeeBFNI.SecTToUELEarnings

						' When the import gives no NI gross, it is rebuilt from the band earnings.
						' For example, UP2LEL 100, LELToPriT 50, PriTToSecT 20 and SecT2UEL 30
						' give NIGrs 200. UAP2UEL is not part of this sum.
						If objEmployeeBFNI.NIGross = 0 Then
							.NIGrs = .UP2LELEarn + .LELToPriTEarn + .PriTToSecTEarn + .SecT2UEL
						End If
					Else
						.LELToSecTEarn = objEmployeeBFNI.LELToSecTEarnings
						.SecTToPriTEarn = objEmployeeBFNI.SecTToPriTEarnings
						.PriTToUAPEarn = objEmployeeBFNI.PriTToUAPEarnings

						If objEmployeeBFNI.NIGross = 0 Then
							' In this layout UAP2UEL is added to the rebuilt NI gross, on top of
							' the three threshold bands and the up-to-LEL earnings.
							.NIGrs = .UP2LELEarn + .LELToSecTEarn + .SecTToPriTEarn + .PriTToUAPEarn + .UAP2UEL
						End If

					End If
				End With 'PayNI

				' A failed PayNI insert sets the result to False but does not stop the loop, so
				' the remaining NI codes are still inserted.
				If Not gobjVELRERIX.TorteTecInsertEntity("PayNI", objPayNI, -1) Then InsertPayRecord = False
			Next objEmployeeBFNI
		End If

		' ensure no memory leaks
		'UPGRADE_NOTE: Object objPay may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objPay = Nothing
		'UPGRADE_NOTE: Object objPayNI may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objPayNI = Nothing

	End Function

	''' <summary>
	''' Returns True when a lookup row is found whose description contains vstrAEOType, ignoring
	''' case. The first matching row wins. When nothing matches, rlngPKLUAEO still receives the key
	''' of the first row in the collection and the function returns False.
	''' </summary>
	Public Function IdentifyLUAEORecord(ByVal vstrAEOType As String,
										ByVal vcolLUAEOs As VELRERIX.clsLUAEOs,
										ByRef rlngPKLUAEO As Integer) As Boolean

		'------------------------------------------------------------------------
		' Function: IdentifyLUAEORecord
		' Description: Identify appropriate LUAEO record code from type of AEO
		'------------------------------------------------------------------------

		Dim i As Integer
		Dim objLUAEO As VELRERIX.clsLUAEO


		'------------------------------------------------------------------------

		On Error GoTo IdentifyLUAEORecord_Error

		' check existing AEO code not missing.	Set to default OTHERS code if so
		'------------------------------------------------------------------------
		rlngPKLUAEO = -1

		' When the collection is empty this loop does not run. The fallback to Item(1) below then
		' raises an error, which the handler sends on to the caller.
		For i = 1 To vcolLUAEOs.Count

			objLUAEO = vcolLUAEOs.Item(i)

			' This is a substring test, not an equality test. A short type text can therefore
			' match a longer description, and the earlier row in the collection is chosen.
			If InStr(1, UCase(objLUAEO.Description), UCase(vstrAEOType)) > 0 Then
				rlngPKLUAEO = objLUAEO.PKLUAEO
				IdentifyLUAEORecord = True

				Exit For
			End If

			'UPGRADE_NOTE: Object objLUAEO may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			objLUAEO = Nothing
		Next i

		' The -1 set before the loop marks that no row matched.
		If rlngPKLUAEO = -1 Then

			rlngPKLUAEO = vcolLUAEOs.Item(1).PKLUAEO
			IdentifyLUAEORecord = False

		End If

		Exit Function

IdentifyLUAEORecord_Error:

		With Err
			' The source is renamed only when the error came from this application itself. Errors
			' that already carry another component's source are raised again unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modProcessing" & ".IdentifyLUAEORecord"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Checks one of nine known CSV names, matched regardless of case. For a known name,
	''' rblnFileExists reports whether the file exists in the directory, and the result comes from
	''' ValidInputFields for that file type.
	''' </summary>
	Public Function ValidInputFileFormat(ByVal vstrInputFileDirectory As String,
										 ByVal vstrInputFile As String,
										 ByRef rblnFileExists As Boolean,
										 ByRef rstrInvalidFieldName As String,
										 ByRef rlngFieldCount As Integer) As Boolean

		'------------------------------------------------------------------------

		On Error GoTo ValidInputFileFormat_Error

		' The default of True means an unrecognised file name passes. In that case rblnFileExists,
		' rstrInvalidFieldName and rlngFieldCount are left as passed in.
		ValidInputFileFormat = True

		Select Case UCase(vstrInputFile)

			Case "COMPANY.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					' ValidInputFields is given the directory and a file-type enum rather than the
					' file name. Each Case has to pass the enum that matches its own CSV name.
					' Field count and the name of any invalid field come back through the ByRef
					' arguments.
					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileCompany, rlngFieldCount, rstrInvalidFieldName)

				Else

					' A missing file gives False with rblnFileExists False. A file that exists but
					' fails validation gives False with rblnFileExists True, so callers can tell
					' the two cases apart.
					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "ADDITIONDEDUCTION.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileAdditionDeduction, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "PENSION.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFilePension, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "EMPLOYEE.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileEmployee, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "EMPLOYEEBF.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileEmployeeBF, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If


			Case "EMPLOYEEBFNI.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileEmployeeBFNI, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "EMPLOYEEADDITIONDEDUCTION.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileEmployeeAdditionDeduction, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "EMPLOYEEPENSION.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileEmployeePension, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

			Case "EMPLOYEEAEO.CSV"

				'UPGRADE_WARNING: Dir has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
				If Dir(vstrInputFileDirectory & "\" & vstrInputFile) > "" Then

					rblnFileExists = True

					ValidInputFileFormat = ValidInputFields(vstrInputFileDirectory, qgInputFileEnum.qgInputFileEmployeeAEO, rlngFieldCount, rstrInvalidFieldName)

				Else

					rblnFileExists = False
					ValidInputFileFormat = False

				End If

		End Select

		Exit Function

' Any error raised in Dir or ValidInputFields ends up here. The source is tagged with this
' function's name only when it still carries the application title, and the error is then raised
' again to the caller.
ValidInputFileFormat_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modProcessing" & ".ValidInputFileFormat"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

End Module
