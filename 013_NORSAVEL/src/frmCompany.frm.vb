Option Strict Off
Option Explicit On

Imports NORSAVEL.modReportFunctions
Partial Friend Class frmCompany
	Inherits System.Windows.Forms.Form
	
	'************************************************************************************************
	'Description:   'This procedure validates the Company GL Code portion or part of the
	'               'GL Code format.  All checking is performed within this procedure
	'               'including any default processing of the required Company GL Code field.
	'************************************************************************************************
	Private Function ValidateCompanyGLCode() As Boolean
		
		Dim intListIndex As Integer
		
		On Error GoTo ErrLabel
		
		' Defaults to valid. Only an entered category length or a missing required company code
		' can make this False.
		ValidateCompanyGLCode = True
		If txtCategoryLength.Text <> "" Then
			ValidateCompanyGLCode = ValidateCategoryLength
		End If
		' The company code is needed only when the format lists a part named "Company", the box is
		' enabled and it is still empty.
		If ValidateCompanyGLCode And lstGLCodeFormat.Items.Count > 0 And txtCompanyGLCode.Enabled And txtCompanyGLCode.Text = "" Then
			For intListIndex = 0 To lstGLCodeFormat.Items.Count - 1
				' This is a substring match, so any format row whose text contains "Company" makes
				' the code required.
				If InStr(1, GetItemStringNET(lstGLCodeFormat, intListIndex), "Company") > 0 Then
					DisplayWarningMessage("A Company GL Code and Company Length must be entered when the Company has been defined as part of the GL Code Format.")
					ValidateCompanyGLCode = False
					Exit For
				End If
			Next intListIndex
		Else
			' Reached when a code is entered, the box is disabled or the format list is empty. No
			' padding happens while the required code is missing.
			PadCompanyGLCode()
		End If
		
LeaveFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			' Only errors still carrying the project's default source are relabelled with this
			' procedure's name, so an error raised deeper keeps the name of the innermost
			' procedure. The error is then raised again for the caller to handle.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.ValidateCompanyGLCode"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	'************************************************************************************************
	'Description:   'This procedure validates that the length entered for each Category
	'               'does not exceed the GL Code limit.
	'************************************************************************************************
	Private Function ValidateCategoryLength() As Boolean
		
		' Checks that the entered length fits in the 16 digits left over after every other part of
		' the GL Code format. Returns True when no length is entered and no category is named.
		Dim i As Integer
		Dim intColon As Integer
		Dim intExistLength As Integer
		Dim lngTotalExistingGLLength As Integer
		Dim lngMaxLength As Integer
		Dim strListItem As String
		Dim strCategory As String = ""
		
		On Error GoTo ErrLabel
		
		ValidateCategoryLength = True
		
		If txtCategoryLength.Text <> "" Then
			'Deciding the Maximum GL code Length format which can be set to the Category.
			If lstGLCodeFormat.Items.Count > 0 Then
				For i = 0 To lstGLCodeFormat.Items.Count - 1
					strListItem = GetItemStringNET(lstGLCodeFormat, i)
					' Format rows are held as "Category<Tab>Length". The text after the tab must
					' convert with CInt, or the error is passed to the caller.
					intColon = InStr(1, strListItem, vbTab)
					If intColon > 0 Then
						strCategory = LeftString(strListItem, intColon - 1)
						intExistLength = CInt(Mid(strListItem, intColon + 1))
					End If
					' This is a substring match. Rows whose name contains the current category
					' text are left out of the total, so the part being edited is not counted
					' against itself.
					If InStr(1, strCategory, Trim(txtCategory.Text)) = 0 Then
						lngTotalExistingGLLength = lngTotalExistingGLLength + intExistLength
					End If
				Next i
				
				' For example, with Company 4, Department 3 and Cost Centre 5 in the format,
				' editing Department gives 16 - (4 + 5) = 7 digits allowed.
				lngMaxLength = 16 - lngTotalExistingGLLength
				
			Else
				lngMaxLength = 16
			End If
			
			' Text that is not numeric makes CInt raise an error, which goes to ErrLabel and is
			' raised again to the caller.
			If CInt(txtCategoryLength.Text) > lngMaxLength Then
				DisplayWarningMessage("The " & Trim(txtCategory.Text) & " length can not be more than " & lngMaxLength & " digit" & IIf(lngMaxLength = 1, ".", "s.") & vbNewLine & vbNewLine & "Note: The maximum number of digits allowed for the" & " entire GL Code format is " & 16 & " digits.")
				ValidateCategoryLength = False
				Exit Function
			End If

		Else
			' A category named without a length is rejected. With neither entered, the check
			' passes.
			If txtCategory.Text <> "" Then
				DisplayWarningMessage("A length for " & Trim(txtCategory.Text) & " must be entered.")
				ValidateCategoryLength = False
				Exit Function
			End If
		End If
		
LeaveFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.ValidateCategoryLength"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	'************************************************************************************************
	'Description:   'This routine populates the form.
	'************************************************************************************************
	Private Sub PopulateForm()
		
		On Error GoTo ErrLabel
		
		' The user-defined label controls can be edited only by Specialist or Bureau users. For
		' everyone else the group is disabled.
		If (gobjGlobalData.Specialist Or gobjGlobalData.Bureau) Then
			modGeneric.EnableContainerControls(True, Me, fraUserDefinedLabels)
		Else
			modGeneric.EnableContainerControls(False, Me, fraUserDefinedLabels)
		End If
		
		'Client Number label changes to Company Reference if property is set to False and User is a Bureau User
		If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
			If gobjGlobalData.CompanyClientCode = False Then
				lblClientNumber.Text = "Company Reference"
			End If
		End If
		
		'Set the date control masked editbox masks
		mecWeekPayslipDate.Mask = ""
		' The mask is cleared before the text and then set again, so the box is emptied without
		' the old mask reformatting the text, and it is left with an empty date mask.
		mecWeekPayslipDate.Text = ""
		mecWeekPayslipDate.Mask = DateMask
		mecTwoWeekPayslipDate.Mask = ""
		mecTwoWeekPayslipDate.Text = ""
		mecTwoWeekPayslipDate.Mask = DateMask
		mecFourWeekPayslipDate.Mask = ""
		mecFourWeekPayslipDate.Text = ""
		mecFourWeekPayslipDate.Mask = DateMask
		mecWeekPayPeriodEnd.Mask = ""
		mecWeekPayPeriodEnd.Text = ""
		mecWeekPayPeriodEnd.Mask = DateMask
		mecTwoWeekPayPeriodEnd.Mask = ""
		mecTwoWeekPayPeriodEnd.Text = ""
		mecTwoWeekPayPeriodEnd.Mask = DateMask
		mecFourWeekPayPeriodEnd.Mask = ""
		mecFourWeekPayPeriodEnd.Text = ""
		mecFourWeekPayPeriodEnd.Mask = DateMask
		mecMonthPayslipDate.Mask = ""
		mecMonthPayslipDate.Text = ""
		mecMonthPayslipDate.Mask = DateMask
		mecMonthPayPeriodEnd.Mask = ""
		mecMonthPayPeriodEnd.Text = ""
		mecMonthPayPeriodEnd.Mask = DateMask
		mecDateCessation.Mask = ""
		mecDateCessation.Text = ""
		mecDateCessation.Mask = DateMask
		
		'Populate the text boxes to force the 2DP
		txtSAPComp.Text = "0.00"
		' These "0.00" values show until PopulateCompanyControls runs, which happens only when a
		' company record exists.
		txtSMPRec.Text = "0.00"
		txtASPPComp.Text = "0.00"
		txtOSPPComp.Text = "0.00"
		txtSMPComp.Text = "0.00"
		txtSAPRec.Text = "0.00"
		txtOSPPRec.Text = "0.00"
		txtASPPRec.Text = "0.00"
		
		txtApprenticeLevyOverride.Text = "0.00"
		txtApprenticeLevyAllowanceOverride.Text = "0.00"
		
		'Populate those combos with fixed values
		PopulateFixedValueCombos()
		
		'Populate those combos with values derived from the database
		PopulateLUPayFrequencyCombo()
		' The BACS file format list depends on the current company's BACSTELIP setting, so it has
		' to be rebuilt for each company.
		PopulateLUBACSFileFormatCombo(gobjGlobalData.CurrentCompany.BACSTELIP)
		PopulateLUBanks() 'populate a local collection of banks
		PopulateLUBanksCombo()
		PopulateTaxDistricts()  '(mcolTaxDistricts)
		PopulateTaxDistrictCombo()
		PopulateSections()
		PopulateBureaus() 'Populate a local collection of bureaus (mcolBureaus)
		
		'The Paid Tax Month changes either way according to the Tax Year End. Therefore it cant be fixed, it is populated here
		Dim lngUnit As Long
		cboPaidTaxMonth.Items.Clear()
		' The items are numbers 1 to 12, not strings, so index 0 holds month 1.
		For lngUnit = 1 To 12
			cboPaidTaxMonth.Items.Add((lngUnit))
		Next 
		cboPaidTaxMonth.SelectedIndex = 0
		
		'Now populate the fixed combos that use database values
		PopulatePayslipType()
		PopulatePaymentMethodCombo()
		PopulateNICode()
		PopulateCompanyListFaster()
		' The company-specific pension and contact lists need a company key. Without a company,
		' the postponement list follows the radio button's current state instead of the stored
		' setting.
		If Not mobjCompany Is Nothing Then
			Call PopulatePensionFund(cboFundName, mobjCompany.PKCompany)
			Call PopulateAEPensionFund(mobjCompany.PKCompany, cboAEFundName)
			Call PopulateAELetterPensionFund(mobjCompany.PKCompany, cboAELetterPension)
			Call PopulateAEContacts(mobjCompany.PKCompany, cboGeneralAEQueries)
			Call PopulateAEContacts(mobjCompany.PKCompany, cboSignatoryAELetters)
			Call PopulateAEContacts(mobjCompany.PKCompany, cboEmpOptOut)
			Call PopulateAEContacts(mobjCompany.PKCompany, cboEmpOptIn)
			Call PopulateStagingPostponementCbo(mobjCompany.PRPalignedToTaxperiod)
		Else
			Call PopulateStagingPostponementCbo(radPRPAlignRelevantPayPeriod.Checked)
		End If
		PopulateNewEmpEJPostponementCbo()
		Call PopulatePensionSchemeType(cboSchemeType, cboFundName)
		
		'Populate the company titles (salutations) run independently from the population of the form with a company
		Call PopulateLUTitles()
		
		' The combos are all filled above before the company values are applied below. If the ADO
		' cursor cannot report a count, RecordCount is -1, and this block is also skipped.
		If mrstCompanys.RecordCount > 0 Then
			Call PopulateCompanyControls(mobjCompany)
			Call PopulateBankAccountControls(mobjBankAccount)
			Call PopulateBankAccountControlsHMRC(mobjBankAccountHMRC)
			Call PopulateCompanyWeekControls(mcolCompanyWeeks, 1) ' pass the 1st item because it is the underlying collection
			Call PopulateCompanyTwoWeekControls(mcolCompanyTwoWeeks, 1) ' pass the 1st item because it is the underlying collection
			Call PopulateCompanyFourWeekControls(mcolCompanyFourWeeks, 1) ' pass the 1st item because it is the underlying collection
			Call PopulateCompanyMonthControls(mcolCompanyMonths, 1) ' pass the 1st item because it is the underlying collection
		End If
		
		PopulateEmailDistributionType()
		
		'Default the staging postponement date selection
		EnableStagingDate()
		
		'Populate the Labels for the AE Phasing Dates
		PopulateLabelsforAEPhasingDates()
		
LeaveSub: 
		Exit Sub
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateForm"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	'************************************************************************************************
	'Description:   'This routine calls the routines to populate all the combos with fixed values
	'               'according to their respective tables.
	'************************************************************************************************
	Private Sub PopulateFixedValueCombos()
		
		On Error GoTo ErrLabel
		
		' Each routine clears its combo before filling it, so calling this again does not
		' duplicate items.
		Call PopulateNIMethodCombo()
		Call PopulateCalculationMethodCombo()
		Call PopulateTaxWeekCombo()
		Call PopulateTaxTwoWeekCombo()
		Call PopulateTaxFourWeekCombo()
		Call PopulateTaxMonthCombo()
		Call PopulateWeeksInMonthCombo()
		Call PopulateDaysCombo()
		Call PopulateEmployeeAccessLevel()
		Call PopulatePrintablePayslipType()
		Call PopulateReleaseP45ToEmployee()
		Call PopulateReleaseP60ToEmployee()
		Call PopulateReleasePayslipToEmployee()
		
LeaveFunction: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateFixedValueCombos"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	'*********************************************************************
	'Description:   'This routine populates the NI Method combo box from
	'               'those methods listed below.
	'*********************************************************************
	Private Function PopulateNIMethodCombo() As Boolean
		
		'*******************************************************
		'NI Codes are fixed to this list, so populate manually
		'Exact
		'Table
		'*******************************************************
		
		Dim lngCursor As System.Windows.Forms.Cursor
		
		On Error GoTo ErrLabel
		
		' The caller's cursor is saved here and restored at LeaveFunction, so a nested call does
		' not leave the wait cursor showing.
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With cboNIMethod
			.Items.Clear()
			' Item positions are fixed: index 0 is Exact and index 1 is Table.
			.Items.Insert(0, "Exact")
			.Items.Insert(1, "Table")
		End With
		
LeaveFunction: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateNIMethodCombo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	'************************************************************************************
	'Description:    'This routine populates the calculation method combo according to
	'                'the list below.
	'************************************************************************************
	Private Sub PopulateCalculationMethodCombo()
		
		Dim lngCursor As System.Windows.Forms.Cursor
		
		On Error GoTo ErrLabel
		
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With cboCoCalcMeth
			.Items.Clear()
			.Items.Insert(0, "Gross to Net")
			.Items.Insert(1, "Net to Gross")
			' Umbrella exists at index 2 only for Specialist users. Other users get two items, so
			' index 2 is out of range for them.
			If gobjGlobalData.Specialist Then .Items.Insert(2, "Umbrella")
		End With
		
LeaveFunction: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateCalculationMethodCombo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	
	'*****************************************************************************************
	'Description:   'This routine populates the Tax Week combo box.
	'*****************************************************************************************
	Private Sub PopulateTaxWeekCombo()
		'Populate the combo with the numbers 1 to 53
		'*********************************
		'Fixed valued combo, populate here
		'*********************************
		
		Dim intIndex As Integer
		Dim lngCursor As System.Windows.Forms.Cursor
		
		On Error GoTo ErrLabel
		
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With cboTaxWeek
			.Items.Clear()
			' Holds 53 string items, so index = week number - 1.
			For intIndex = 1 To 53
				.Items.Add((CStr(intIndex)))
			Next 
		End With
		
LeaveFunction: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateTaxWeekCombo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	
	'*****************************************************************************************
	'Description:   'This routine populates the Tax Two Week combo box.
	'*****************************************************************************************
	Private Sub PopulateTaxTwoWeekCombo()
		'Populate the combo with the numbers 2,4,6 etc
		
		Dim intIndex As Integer
		Dim lngCursor As System.Windows.Forms.Cursor
		
		On Error GoTo ErrLabel
		
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With cboTaxTwoWeek
			.Items.Clear()
			' Holds 27 string items, "2" to "54". For example, index 0 is "2" and index 26 is
			' "54", so index = week / 2 - 1.
			For intIndex = 2 To 54 Step 2
				.Items.Add((CStr(intIndex)))
			Next 
		End With
		
LeaveFunction: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateTaxTwoWeekCombo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	
	'**************************************************************************************
	'Description:   'This routine populates the Tax Four Week combo box.
	'**************************************************************************************
	Private Sub PopulateTaxFourWeekCombo()
		
		Dim intIndex As Integer
		Dim lngCursor As System.Windows.Forms.Cursor
		
		On Error GoTo ErrLabel
		
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With cboTaxFourWeek
			.Items.Clear()
			' Holds 14 string items, "4" to "56". For example, index 13 is "56", so index = week /
			' 4 - 1.
			For intIndex = 4 To 56 Step 4
				.Items.Add((CStr(intIndex)))
			Next 
		End With
		
LeaveFunction: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateTaxFourWeekCombo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	
	'****************************************************************************************
	'Description:   'This routine populates the weeks in month combo.
	'****************************************************************************************
	Private Sub PopulateWeeksInMonthCombo()
		'Possible Values Are :-
		'First
		'Second
		'Third
		'Fourth
		'Last
		'*********************************
		'Fixed valued combo, populate here
		'*********************************
		
		Dim lngCursor As System.Windows.Forms.Cursor
		
		On Error GoTo ErrLabel
		
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With cboWeekNumber
			.Items.Clear()
			' Index 4 means the last week, whether the month has four or five weeks.
			.Items.Add(("First"))
			.Items.Add(("Second"))
			.Items.Add(("Third"))
			.Items.Add(("Fourth"))
			.Items.Add(("Last"))
		End With
		
LeaveFunction: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateWeeksInMonthCombo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	
	'***************************************************************************************
	'Description:   'This routine populates the start pension postponement tab
	'               'for all pay frequencies controls for a Company.
	'****************************************************************************************
	Private Sub PopulateStagingPostponementCbo(ByVal vblnPRPalignedToTaxperiod As Boolean)
		
		'These lists will cover all eventualities for the start date for all frequencies
		'with the exception of those who choose thier relevant pay period dates to be out of
		'sync with the start of the tax year. They are not support but rules are in place
		'to cope with such a client. At the moment there is no structure to define what the
		'Practitioners want to do about it. Therefore we must calculate the date for each record
		
		Dim blnChanged As Boolean
		Dim blnSuccess As Boolean
		Dim lngCursor As System.Windows.Forms.Cursor
		Dim colCompanyWeeks As VELRERIX.clsCompanyWeeks
		
		On Error GoTo ErrLabel
		
		lngCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' All four lists are cleared first, because this runs again whenever the alignment choice
		' changes what should be offered.
		cboWeeks.Items.Clear()
		cboTwoWeeks.Items.Clear()
		cboFourWeeks.Items.Clear()
		cboMonthly.Items.Clear()
		
		' Each item's value is a zero-based week offset, so "Twelfth Week" is stored as 11.
		cboWeeks.Items.Add(New DataItem(CStr(0), "First Week"))
		cboWeeks.Items.Add(New DataItem(CStr(1), "Second Week"))
		cboWeeks.Items.Add(New DataItem(CStr(2), "Third Week"))
		cboWeeks.Items.Add(New DataItem(CStr(3), "Fourth Week"))
		cboWeeks.Items.Add(New DataItem(CStr(4), "Fifth Week"))
		cboWeeks.Items.Add(New DataItem(CStr(5), "Sixth Week"))
		cboWeeks.Items.Add(New DataItem(CStr(6), "Seventh Week"))
		cboWeeks.Items.Add(New DataItem(CStr(7), "Eighth Week"))
		cboWeeks.Items.Add(New DataItem(CStr(8), "Ninth Week"))
		cboWeeks.Items.Add(New DataItem(CStr(9), "Tenth Week"))
		cboWeeks.Items.Add(New DataItem(CStr(10), "Eleventh Week"))
		cboWeeks.Items.Add(New DataItem(CStr(11), "Twelfth Week"))
		' A Thirteenth Week (value 12) is offered only when pay periods are not aligned to the tax
		' period and the company's first week has its pay date on the week end date. If the
		' company weeks cannot be read, it is not offered.
		If Not vblnPRPalignedToTaxperiod Then
			colCompanyWeeks = New VELRERIX.clsCompanyWeeks
			' This reads the weeks of the global current company, not mobjCompany.
			blnSuccess = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyWeeks)
			If blnSuccess Then  'Last year is the first of 13 weeks
				If colCompanyWeeks(1).PayDate = colCompanyWeeks(1).WeekEndDate Then
					cboWeeks.Items.Add(New DataItem(CStr(12), "Thirteenth Week"))
				End If
			End If
		End If
		
		' Two-weekly values are week offsets counted from the second week, so value = week number
		' - 2. For example, "Eighth Week" is 6.
		cboTwoWeeks.Items.Add(New DataItem(CStr(0), "Second Week"))
		cboTwoWeeks.Items.Add(New DataItem(CStr(2), "Fourth Week"))
		cboTwoWeeks.Items.Add(New DataItem(CStr(4), "Sixth Week"))
		cboTwoWeeks.Items.Add(New DataItem(CStr(6), "Eighth Week"))
		cboTwoWeeks.Items.Add(New DataItem(CStr(8), "Tenth Week"))
		cboTwoWeeks.Items.Add(New DataItem(CStr(10), "Twelfth Week"))
		
		' Four-weekly values are week number - 4. For example, "Twelfth Week" is 8.
		cboFourWeeks.Items.Add(New DataItem(CStr(0), "Fourth Week"))
		cboFourWeeks.Items.Add(New DataItem(CStr(4), "Eighth Week"))
		cboFourWeeks.Items.Add(New DataItem(CStr(8), "Twelfth Week"))
		
		' Every frequency tops out at twelve weeks or three months of postponement.
		cboMonthly.Items.Add(New DataItem(CStr(0), "First Month"))
		cboMonthly.Items.Add(New DataItem(CStr(1), "Second Month"))
		cboMonthly.Items.Add(New DataItem(CStr(2), "Third Month"))
		
		' Only when Populated is set are the company's stored postponement choices applied to
		' these new lists. If applying them changed the company, the company is saved straight
		' away.
		If Populated Then
			Call PopulateStagingPostponement(mobjCompany, blnChanged)
			If blnChanged Then
				blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Company", mobjCompany)
				If Not blnSuccess Then
					DisplayWarningMessage("The Company staging postponement settings could not be saved.")
				End If
			End If
		End If
		
LeaveSub: 
		System.Windows.Forms.Cursor.Current = lngCursor
		
		Exit Sub
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateStagingPostponementCbo"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
End Class
