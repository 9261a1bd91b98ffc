' Copies an employee's related records, and a company's setup, into new rows, pointing each
' foreign key at the new owner; all reads and writes go through gobjVELRERIX. The employee
' routines share form-level collections of "old:new" key strings. TransferEmployeeAEOs and
' TransferEmployeeTaxCredits rebuild mcolAEOs and mcolTaxCredits as they insert.
' TransferEmployeeAdditionsDeductions and TransferEmployeePensionFunds only read
' mcolAddtionsDeductions and mcolPensionFunds, so those must already hold pairs for the target,
' and rows without a pair are not copied. TestIfDeductionExists decides whether a deduction can
' reuse a same-named one in its company, asking the user when details differ, and each function
' tags and rethrows errors.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
	Inherits System.Windows.Forms.Form

#Region " Properties "

#End Region

#Region " Copy Methods "

	''' <summary>
	''' Returns True when robjDeduction's company already has a deduction the caller should reuse,
	''' and puts that deduction's key in rlngPKAdditionDeduction. Returns False when no name matches
	''' or the user chose to rename, and a rename is written into robjDeduction.Description in
	''' place. Names are compared after UCase$, so "Union Fee" and "UNION FEE" count as the same
	''' name.
	''' </summary>
	Public Function TestIfDeductionExists(ByRef robjDeduction As clsAdditionDeduction, ByRef rlngPKAdditionDeduction As Integer) As Boolean

		'** Description: 	Tests if a deduction exists in the new company that has the same name. 
		'** Parameters:	New Deduction Object
		'** Returns:		True if successful
		'**				False otherwise.

		On Error GoTo ErrorHandler

		'** Declare variables
		Dim strReanme As String = ""

		TestIfDeductionExists = False

		Dim colDeductions As New clsAdditionDeductions
		TestIfDeductionExists = gobjVELRERIX.TorteTecSelectDeductionsForCompany(robjDeduction.FKCompany, colDeductions)

		' Overwrites the lookup's result, so the return value from here on only says whether a
		' reusable match was accepted. A lookup that fails and leaves the collection empty also
		' reads as False.
		TestIfDeductionExists = False

		Dim objDeduction As clsAdditionDeduction

		' The scan does not stop at a match, so if several rows qualify, the last one visited sets
		' the return value and the key.
		For Each objDeduction In colDeductions.CollectionObj
			With objDeduction

				If UCase$(.Description) = UCase$(robjDeduction.Description) Then

					' A matching name with identical values in all ten fields lets the existing
					' deduction stand in for this one with no prompt; And evaluates every
					' comparison.
					If .ShortDesc = robjDeduction.ShortDesc And
						.Tax = robjDeduction.Tax And
						.NIC = robjDeduction.NIC And
						.Pension = robjDeduction.Pension And
						.GrossUp = robjDeduction.GrossUp And
						.Holiday = robjDeduction.Holiday And
						.HolidayCredits = robjDeduction.HolidayCredits And
						.OptionalRate = robjDeduction.OptionalRate And
						.Multiplier = robjDeduction.Multiplier And
						.BACSDeduction = robjDeduction.BACSDeduction Then

						TestIfDeductionExists = True
						rlngPKAdditionDeduction = objDeduction.PKAdditionDeduction

					Else

						'Warn user that there is already an Deduction in the company with the same name and ask them to either rename the new Deduction
						'Or turn transfer off if matching Deductions with the same name
						Dim objTransferMessage As New frmEmpTransferMsg

						' The dialog gets both deductions and the mode, and its Duplicate flag,
						' read after it closes, chooses between renaming and reusing.
						objTransferMessage.DeductionCurrent = robjDeduction
						objTransferMessage.DeductionFound = objDeduction
						objTransferMessage.Mode = qgTransferMode.qgTransferModeDeduction

						objTransferMessage.Message = "There is already an Deduction in the company with this name. " & vbCrLf &
							vbCrLf &
							"Existing Deduction Details : " & vbCrLf &
							"    Description : " & objDeduction.Description & vbCrLf &
							"    Short Description : " & objDeduction.ShortDesc & vbCrLf &
							"    Optional Rate : " & objDeduction.OptionalRate & vbCrLf &
							"    Multiplier : " & objDeduction.Multiplier & vbCrLf &
							vbCrLf &
							"Current Deduction Details : " & vbCrLf &
							"    Description : " & robjDeduction.Description & vbCrLf &
							"    Short Description : " & robjDeduction.ShortDesc & vbCrLf &
							"    Optional Rate : " & robjDeduction.OptionalRate & vbCrLf &
							"    Multiplier : " & robjDeduction.Multiplier

						objTransferMessage.ShowDialog()

						If objTransferMessage.Duplicate = True Then
							' strReanme is declared once per call, so it starts empty and the
							' prompt always appears at least once. It repeats until the name is
							' non-empty and differs from the clashing deduction's name. InputBox
							' returns an empty string on Cancel, so cancelling only prompts again.
							Do Until Not (strReanme = "") And Not (strReanme = .Description)
								strReanme = InputBox("Please enter a new name for this Deduction. ", "Duplicate Deduction", .Description)
								robjDeduction.Description = strReanme

								TestIfDeductionExists = False
							Loop
						Else
							' The user kept the name, so the existing deduction is reused even
							' though its settings differ.
							TestIfDeductionExists = True
							rlngPKAdditionDeduction = objDeduction.PKAdditionDeduction
						End If

						objTransferMessage = Nothing
					End If

				End If

			End With
		Next

		Exit Function

' Source is replaced only when it is still the generic "NORSAVEL" (in any case). An error raised
' deeper down keeps its more specific source.
ErrorHandler:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.TestIfDeductionExists"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies the old employee's additions and then its deductions to the new employee, replacing
	''' each row's FKAdditionDeduction through the pairs in mcolAddtionsDeductions. The Boolean
	''' result is whatever the last select or insert returned.
	''' </summary>
	Private Function TransferEmployeeAdditionsDeductions(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer) As Boolean

		'** Returns:		True if successful
		'**				False otherwise.

		'** Declare variables
		Dim lngPKEmployeeAdditionDeduction As Long
		Dim strAdditionDeduction As String
		Dim intIndex As Integer
		Dim intPosition As Integer
		Dim intFKOldAdditionDeduction As Integer

		On Error GoTo ErrorHandler

		Dim colEmployeeAdditionDeductions As New clsEmployeeAdditionDeductions
		TransferEmployeeAdditionsDeductions = gobjVELRERIX.TorteTecSelectEmployeeAdditions(vlngPKOldEmployee, colEmployeeAdditionDeductions)

		'Transfer Additions
		Dim objEmployeeAdditionDeduction As clsEmployeeAdditionDeduction
		For Each objEmployeeAdditionDeduction In colEmployeeAdditionDeductions.CollectionObj

			With objEmployeeAdditionDeduction
				' Sets the new owner before the pair search, so any row that gets inserted already
				' belongs to the new employee.
				.FKEmployee = vlngPKNewEmployee
				For intIndex = 1 To mcolAddtionsDeductions.Count
					strAdditionDeduction = mcolAddtionsDeductions.Item(intIndex)
					' For an entry "12:57" the colon is at position 3. The left 2 characters give
					' old key 12, and the right 5 - 3 = 2 characters give new key 57.
					intPosition = InStr(1, strAdditionDeduction, ":")
					intFKOldAdditionDeduction = LeftString(strAdditionDeduction, intPosition - 1)
					' Only rows whose old key has a pair are inserted, and Exit For stops at the
					' first matching pair; rows without a pair are not copied.
					If intFKOldAdditionDeduction = .FKAdditionDeduction Then
						.FKAdditionDeduction = CInt(RightString(strAdditionDeduction, Len(strAdditionDeduction) - intPosition))
						' Each insert is given -1 in the key argument, the same value CopyCompany
						' passes as a literal for its inserts.
						lngPKEmployeeAdditionDeduction = -1
						TransferEmployeeAdditionsDeductions = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditionDeduction", objEmployeeAdditionDeduction, lngPKEmployeeAdditionDeduction)
						Exit For
					End If
				Next
			End With
		Next

		' Deductions are fetched by a separate call but remapped and inserted by the same steps,
		' using the same key pairs.
		Dim colEmployeeDeductions As New clsEmployeeAdditionDeductions
		TransferEmployeeAdditionsDeductions = gobjVELRERIX.TorteTecSelectEmployeeDeductions(vlngPKOldEmployee, colEmployeeDeductions)

		'Transfer Deducitons
		Dim objEmployeeDeduction As clsEmployeeAdditionDeduction
		For Each objEmployeeDeduction In colEmployeeDeductions.CollectionObj
			With objEmployeeDeduction
				.FKEmployee = vlngPKNewEmployee
				For intIndex = 1 To mcolAddtionsDeductions.Count
					strAdditionDeduction = mcolAddtionsDeductions.Item(intIndex)
					intPosition = InStr(1, strAdditionDeduction, ":")
					intFKOldAdditionDeduction = LeftString(strAdditionDeduction, intPosition - 1)
					If intFKOldAdditionDeduction = .FKAdditionDeduction Then
						.FKAdditionDeduction = CInt(RightString(strAdditionDeduction, Len(strAdditionDeduction) - intPosition))
						lngPKEmployeeAdditionDeduction = -1
						TransferEmployeeAdditionsDeductions = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditionDeduction", objEmployeeDeduction, lngPKEmployeeAdditionDeduction)
						Exit For
					End If
				Next
			End With
		Next

		Exit Function

ErrorHandler:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.TransferEmployeeAdditionsDeductions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies every AEO row of the old employee to the new one with no filtering. Each old key is
	''' paired with its new key in mcolAEOs so that later steps can remap references.
	''' </summary>
	Private Function TransferEmployeeAEOs(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer) As Boolean

		'** Returns:		True if successful
		'**				False otherwise.

		'** Declare variables
		Dim lngPKEmployeeAEO As Long

		On Error GoTo ErrorHandler

		Dim colEmployeeAEOs As New clsEmployeeAEOs
		TransferEmployeeAEOs = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", vlngPKOldEmployee, colEmployeeAEOs, "")

		' A fresh collection is started on every call, so mcolAEOs only describes the most recent
		' transfer.
		mcolAEOs = New Collection

		Dim objEmployeeAEO As clsEmployeeAEO
		For Each objEmployeeAEO In colEmployeeAEOs.CollectionObj


			objEmployeeAEO.FKEmployee = vlngPKNewEmployee

			lngPKEmployeeAEO = -1
			TransferEmployeeAEOs = gobjVELRERIX.TorteTecInsertEntity("EmployeeAEO", objEmployeeAEO, lngPKEmployeeAEO)

			Dim colInputAEOs As New clsEmployeeAEOs
			' The new key is read back by fetching the latest EmployeeAEO row, not from
			' lngPKEmployeeAEO, so the pair assumes that row is the one just inserted.
			TransferEmployeeAEOs = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeeAEO", 0, colInputAEOs)

			' Stored as "old:new", for example "5:88", the same layout the remapping loops split
			' at the colon.
			mcolAEOs.Add(objEmployeeAEO.PKEmployeeAEO & ":" & colInputAEOs.Item(1).PKEmployeeAEO)


		Next

		Exit Function

ErrorHandler:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.TransferEmployeeAEOs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies every tax credit of the old employee to the new one and records old:new key pairs in
	''' a freshly created mcolTaxCredits. The new key is read back from the latest TaxCredit row, as
	''' in TransferEmployeeAEOs.
	''' </summary>
	Private Function TransferEmployeeTaxCredits(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer) As Boolean

		'** Returns:		True if successful
		'**				False otherwise.

		'** Declare variables
		Dim lngPKEmployeeTaxCredit As Long

		On Error GoTo ErrorHandler

		Dim colEmployeeTaxCredits As New clsTaxCredits
		TransferEmployeeTaxCredits = gobjVELRERIX.TorteTecSelectEmployeeTaxCredits(vlngPKOldEmployee, colEmployeeTaxCredits)

		mcolTaxCredits = New Collection

		Dim objEmployeeTaxCredit As clsTaxCredit
		For Each objEmployeeTaxCredit In colEmployeeTaxCredits.CollectionObj

			objEmployeeTaxCredit.FKEmployee = vlngPKNewEmployee

			lngPKEmployeeTaxCredit = -1
			TransferEmployeeTaxCredits = gobjVELRERIX.TorteTecInsertEntity("TaxCredit", objEmployeeTaxCredit, lngPKEmployeeTaxCredit)

			Dim colInputTaxCredits As New clsTaxCredits
			TransferEmployeeTaxCredits = gobjVELRERIX.TorteTecSelectEntityLatest("TaxCredit", 0, colInputTaxCredits)

			' The first value is the credit's PKTaxCredit and the second is the latest row's key,
			' joined by a colon.
			mcolTaxCredits.Add(objEmployeeTaxCredit.PKTaxCredit & ":" & colInputTaxCredits.Item(1).PKTaxCredit)
		Next

		Exit Function

ErrorHandler:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.TransferEmployeeTaxCredits"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies pension fund memberships, replacing the fund key through mcolPensionFunds and the AE
	''' group and payment source keys through the source and target lists in gobjGlobalData for
	''' vlngCompanyTransferingTo. The first True is replaced by the select's result and then by each
	''' insert's result.
	''' </summary>
	Private Function TransferEmployeePensionFunds(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer, ByVal vblnTUPETransfer As Boolean, ByVal vblnLeavers As Boolean, ByVal vblnTransferAEPension As Boolean, ByVal vlngCompanyTransferingTo As Integer) As Boolean

		'** Returns:		True if successful
		'**				False otherwise.

		'** Declare variables
		Dim blnFound As Boolean
		Dim strPensionFund As String
		Dim intIndex As Integer
		Dim intPosition As Integer
		Dim lngPKEmployeePensionFund As Long
		Dim intFKOldPensionFund As Integer
		Dim objPensionFund As New clsPensionFunds
		Dim objEmployeePensionFund As clsEmployeePensionFund
		Dim lngPKAEGroup As Integer
		Dim lngPKPaymentSource As Integer
		Dim blnSameCompanyAssignments As Boolean


		On Error GoTo ErrorHandler

		TransferEmployeePensionFunds = True

		Dim colEmployeePensionFunds As New clsEmployeePensionFunds
		TransferEmployeePensionFunds = gobjVELRERIX.TorteTecSelectEmployeePensionFunds(vlngPKOldEmployee, colEmployeePensionFunds)

		'Transfer Pension Funds
		For Each objEmployeePensionFund In colEmployeePensionFunds.CollectionObj

			With objEmployeePensionFund

				.FKEmployee = vlngPKNewEmployee

				'Determine the Pension Fund
				For intIndex = 1 To mcolPensionFunds.Count
					blnFound = False
					strPensionFund = mcolPensionFunds.Item(intIndex)
					intPosition = InStr(1, strPensionFund, ":")
					intFKOldPensionFund = LeftString(strPensionFund, intPosition - 1)

					If intFKOldPensionFund = .FKPensionFund Then
						.FKPensionFund = CInt(RightString(strPensionFund, Len(strPensionFund) - intPosition))
						blnSameCompanyAssignments = False

						'****Identify the AE Group FKs
						If IdentifyTargetAEGroupPK(.FKAEGroup, gobjGlobalData.SourceAEGroups, gobjGlobalData.TargetAEGroups, lngPKAEGroup, vlngCompanyTransferingTo) = True Then
							.FKAEGroup = lngPKAEGroup
						End If

						'****Identify the Payment Source FKs
						If IdentifyTargetPaymentSourcePK(.FKPaymentSource, gobjGlobalData.SourcePaymentSources, gobjGlobalData.TargetPaymentSources, lngPKPaymentSource, vlngCompanyTransferingTo) = True Then
							.FKPaymentSource = lngPKPaymentSource
						End If


						' The row is inserted only if the remapped fund can be loaded. An
						' auto-enrolment row is inserted only when vblnTransferAEPension is True,
						' while a non-AE row is always inserted.
						If gobjVELRERIX.TorteTecSelectEntity("PensionFund", .FKPensionFund, objPensionFund) Then

							'Transfer the Auto Enrolment Pension Fund
							If .AEPension = False Or vblnTransferAEPension = True Then

								lngPKEmployeePensionFund = -1
								TransferEmployeePensionFunds = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmployeePensionFund, lngPKEmployeePensionFund)

							End If

						End If
						' Exits after the first matching pair whether or not a row was inserted,
						' so one membership yields at most one insert.
						Exit For

					End If
				Next

			End With
		Next

		Exit Function

ErrorHandler:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.TransferEmployeePensionFunds"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Duplicates the current company under the name typed in cboCompanys and returns the new key
	''' through rlngPKCompany. It then copies the company's week, two-week, four-week and month rows
	''' and its user links, pointing each at the new company. The result is whatever the last select
	''' or insert returned.
	''' </summary>
	Private Function CopyCompany(ByRef rlngPKCompany As Integer) As Boolean

		Dim blnValid As Boolean

		On Error GoTo ErrorHandler

		'Create the Companys collection
		Dim objCompanyFourWeeks As clsCompanyFourWeeks
		Dim objCompanyMonths As clsCompanyMonths
		Dim colErrors As clsTALMEVIKErrors

		Dim colCompanys As New clsCompanys

		'Select the company
		Dim objCompany As New clsCompany
		' If the current company cannot be loaded, blnValid stays False and the function returns
		' its default of False with nothing inserted.
		If gobjVELRERIX.TorteTecSelectEntity("company", gobjGlobalData.CurrentCompany.PKCompany, colCompanys) = True Then
			objCompany = colCompanys.Item(1)
			objCompany.CompanyName = cboCompanys.Text
			blnValid = True
		End If

		If blnValid = True Then
			'Validate company 
			colErrors = New clsTALMEVIKErrors

			If gobjVELRERIX.TorteTecValidateCompany(objCompany, colErrors) = True Then
				blnValid = True
			Else
				' The insert goes ahead only if blnValid is still True after this call, so the
				' outcome depends on what the display routine leaves in blnValid.
				DisplayTorteTec2ValidationErrors(colErrors, "Insert new", blnValid, False, False)
			End If

			'Insert company
			If blnValid = True Then


				' rlngPKCompany receives the new company's key, and every child row below is
				' pointed at it.
				CopyCompany = gobjVELRERIX.TorteTecInsertEntity("Company", objCompany, rlngPKCompany)
				If CopyCompany = True Then
					If CopyCompany = True Then
						' The new key is copied onto the object before auditing, so the audit
						' entry records the new company, not the source.
						objCompany.PKCompany = rlngPKCompany
						'AuditLog
						WriteAuditCompany(objCompany, "INSERT")

						'VELRERIX.clsCompanyWeeks - Insert all Company Weeks
						Dim colCompanyWeeks As New clsCompanyWeeks
						' Child rows are always read from the source company,
						' gobjGlobalData.CurrentCompany, and written back with only FKCompany
						' changed.
						CopyCompany = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, colCompanyWeeks)

						Dim objCompanyWeek As clsCompanyWeek
						For Each objCompanyWeek In colCompanyWeeks.CollectionObj
							With objCompanyWeek
								.FKCompany = rlngPKCompany

								CopyCompany = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", objCompanyWeek, -1)
							End With
						Next

						'VELRERIX.clsCompanyTwoWeeks -  Insert all Company Two Weeks
						Dim colCompanyTwoWeeks As New clsCompanyTwoWeeks
						CopyCompany = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, colCompanyTwoWeeks)

						Dim objCompanyTwoWeek As clsCompanyTwoWeek
						For Each objCompanyTwoWeek In colCompanyTwoWeeks.CollectionObj
							With objCompanyTwoWeek
								.FKCompany = rlngPKCompany

								CopyCompany = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", objCompanyTwoWeek, -1)
							End With
						Next

						'VELRERIX.clsCompanyFourWeeks -  Insert all Company Four Weeks
						objCompanyFourWeeks = New clsCompanyFourWeeks
						CopyCompany = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks)

						Dim objCompanyFourWeek As clsCompanyFourWeek
						For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
							With objCompanyFourWeek
								.FKCompany = rlngPKCompany

								CopyCompany = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", objCompanyFourWeek, -1)
							End With
						Next

						'VELRERIX.clsCompanyMonths -  Insert all Company Months
						objCompanyMonths = New clsCompanyMonths
						CopyCompany = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths)

						Dim objCompanyMonth As clsCompanyMonth
						For Each objCompanyMonth In objCompanyMonths.CollectionObj
							With objCompanyMonth
								.FKCompany = rlngPKCompany

								CopyCompany = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", objCompanyMonth, -1)
							End With
						Next

						'Insert the selected company into the user company table
						Dim colUserCompanys As New clsUserCompanys
						' Copies the source company's user links, so the same users can reach the
						' new company.
						CopyCompany = gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "Company", gobjGlobalData.CurrentCompany.PKCompany, colUserCompanys, "")

						Dim objUserCompany As clsUserCompany
						For Each objUserCompany In colUserCompanys.CollectionObj
							With objUserCompany
								.FKCompany = rlngPKCompany

								CopyCompany = gobjVELRERIX.TorteTecInsertEntity("UserCompany", objUserCompany, -1)
							End With
						Next

					End If
				End If
			Else
				CopyCompany = False
			End If
		End If

		objCompany = Nothing
		colCompanys = Nothing
		colErrors = Nothing

		Exit Function

ErrorHandler:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.CopyCompany"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

	''' <summary>
	''' Runs ValidateControl on the weekly start box and cancels leaving the control when it returns
	''' False.
	''' </summary>
	Private Sub txtWeeklyStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWeeklyStart.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Cancel = Not ValidateControl("txtWeeklyStart")
		eventArgs.Cancel = Cancel
	End Sub


End Class
