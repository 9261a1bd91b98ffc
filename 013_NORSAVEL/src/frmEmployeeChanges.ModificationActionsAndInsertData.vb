' Moves employee data between this form and the database. It fills the main or additional pension
' controls from a stored fund record and routes the actions raised from the main window: add new,
' undo, close and save. On save it either inserts a new employee with all its related records
' inside one transaction or updates the current one. ModificationAddNew puts the form into insert
' mode, and ModificationSave reads ModificationMode to choose InsertData or UpdateData. InsertData
' stores the new key in mlngPKEmployee, which ModificationSave then uses to reselect the employee
' in both lookup combos. Each procedure with an error handler re-raises the error after naming
' itself as its source.
Option Strict Off
Option Explicit On
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsEmployees
Imports VELRERIX.clsEmployee
Imports VELRERIX.clsDepartmentCostings
Imports VELRERIX.clsDepartmentCosting
Imports VELRERIX.clsEmployeeAdditions
Imports VELRERIX.clsEmployeeAddition
Imports VELRERIX.clsPayeCalculations
Imports VELRERIX.clsPayeCalculation
Imports VELRERIX.clsPayHistorys
Imports VELRERIX.clsPayHistory
Imports VELRERIX.clsEmployeePensionFund
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Fills one set of pension controls from the stored employee pension fund, chosen by the fund
	''' type, with the control arrays indexed by that same enum value; only the main fund also sets
	''' the pension end date. Callers get True or a raised error, since the handler re-raises
	''' instead of returning False.
	''' </summary>
	Private Function PopulatePensionFundMainOrAdditional(ByRef robjEmployeePensionFund As VELRERIX.clsEmployeePensionFund, ByVal vlngMainOrAdditionalPensionFund As modEnums.qgPensionFundType) As Boolean
		
		' **************************************************************************************************************
		' Description: Copy the details from the collection to the screen fields, based on the values contained in
		'               the collection item.
		' Parameters:   Called by LoadData procedure
		' Returns:      Boolean (True on success)
		' *************************************************************************************************************
		
		On Error GoTo ErrLabel
		
		With robjEmployeePensionFund
			Select Case vlngMainOrAdditionalPensionFund
				Case modEnums.qgPensionFundType.qgMainPensionFund
					txtPKEmployeePensionFund(modEnums.qgPensionFundType.qgMainPensionFund).Text = .PKEmployeePensionFund
					cboFundName(modEnums.qgPensionFundType.qgMainPensionFund).SelectedIndex = GetListIndexFromItemDataCbo(cboFundName(modEnums.qgPensionFundType.qgMainPensionFund), .FKPensionFund)
					txtSchemeReference(modEnums.qgPensionFundType.qgMainPensionFund).Text = Trim(.EmployeeSchemeRef)
					' The scheme type list depends on the chosen fund, so it is rebuilt after the
					' fund combo is set and before the stored scheme type is looked up; the two
					' flags passed differ between the main and additional cases.
					PopulatePensionSchemeType(cboSchemeType(modEnums.qgPensionFundType.qgMainPensionFund), cboFundName(modEnums.qgPensionFundType.qgMainPensionFund), True, False)
					
					cboSchemeType(modEnums.qgPensionFundType.qgMainPensionFund).SelectedIndex = GetListIndexFromItemDataCbo(cboSchemeType(modEnums.qgPensionFundType.qgMainPensionFund), .FKLUPensionSchemeType)
					' The lookup gives -1 when the stored scheme type is not in the rebuilt list,
					' for example one not offered by the fund now selected; the first entry is
					' then selected so the combo is not left blank.
					If cboSchemeType(modEnums.qgPensionFundType.qgMainPensionFund).SelectedIndex = -1 Then
						cboSchemeType(modEnums.qgPensionFundType.qgMainPensionFund).SelectedIndex = 0
					End If
					
					' The EmployeePercentage flag decides whether the text box shows EePercent or
					' MPEE, and the checkbox records which of the two it holds; a stored 0 is
					' formatted from the literal 0, so it shows in the same format as any other
					' value.
					If .EmployeePercentage Then
						chkEmployeePercentage(modEnums.qgPensionFundType.qgMainPensionFund).CheckState = System.Windows.Forms.CheckState.Checked
						If .EePercent = 0 Then
							txtEmployeeValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployeeValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(.EePercent), mstr_CURRENCY_FORMAT)
						End If
					Else
						chkEmployeePercentage(modEnums.qgPensionFundType.qgMainPensionFund).CheckState = System.Windows.Forms.CheckState.Unchecked
						If .MPEE = 0 Then
							txtEmployeeValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployeeValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(.MPEE), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' The employer figure follows the same rule, with ErPercent when
					' EmployerPercentage is set and MPER otherwise.
					If .EmployerPercentage Then
						chkEmployerPercentage(modEnums.qgPensionFundType.qgMainPensionFund).CheckState = System.Windows.Forms.CheckState.Checked
						If .ErPercent = 0 Then
							txtEmployerValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployerValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(.ErPercent), mstr_CURRENCY_FORMAT)
						End If
					Else
						chkEmployerPercentage(modEnums.qgPensionFundType.qgMainPensionFund).CheckState = System.Windows.Forms.CheckState.Unchecked
						If .MPER = 0 Then
							txtEmployerValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployerValue(modEnums.qgPensionFundType.qgMainPensionFund).Text = FormatString(CStr(.MPER), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Both 1/1/1800 and 30/12/1899 are treated as no end date and shown as the
					' empty date; any other value is shown as stored.
					If Not CDate(.PensionEndDate) = #1/1/1800# And Not CDate(.PensionEndDate) = CDate("30/12/1899") Then
						mecOCPensionEndDate.Text = CStr(.PensionEndDate)
					Else
						mecOCPensionEndDate.Text = DateEmpty()
					End If

				' The additional fund repeats the main case on the other element of each control
				' array, but leaves the pension end date untouched.
				Case modEnums.qgPensionFundType.qgAdditionalPensionFund
					txtPKEmployeePensionFund(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = .PKEmployeePensionFund
					cboFundName(modEnums.qgPensionFundType.qgAdditionalPensionFund).SelectedIndex = GetListIndexFromItemDataCbo(cboFundName(modEnums.qgPensionFundType.qgAdditionalPensionFund), .FKPensionFund)
					txtSchemeReference(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = Trim(.EmployeeSchemeRef)
					PopulatePensionSchemeType(cboSchemeType(modEnums.qgPensionFundType.qgAdditionalPensionFund), cboFundName(modEnums.qgPensionFundType.qgAdditionalPensionFund), False, True)
					
					cboSchemeType(modEnums.qgPensionFundType.qgAdditionalPensionFund).SelectedIndex = GetListIndexFromItemDataCbo(cboSchemeType(modEnums.qgPensionFundType.qgAdditionalPensionFund), .FKLUPensionSchemeType)
					If cboSchemeType(modEnums.qgPensionFundType.qgAdditionalPensionFund).SelectedIndex = -1 Then
						cboSchemeType(modEnums.qgPensionFundType.qgAdditionalPensionFund).SelectedIndex = 0
					End If
					
					If .EmployeePercentage Then
						chkEmployeePercentage(modEnums.qgPensionFundType.qgAdditionalPensionFund).CheckState = System.Windows.Forms.CheckState.Checked
						If .EePercent = 0 Then
							txtEmployeeValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployeeValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(.EePercent), mstr_CURRENCY_FORMAT)
						End If
					Else
						chkEmployeePercentage(modEnums.qgPensionFundType.qgAdditionalPensionFund).CheckState = System.Windows.Forms.CheckState.Unchecked
						If .MPEE = 0 Then
							txtEmployeeValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployeeValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(.MPEE), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					If .EmployerPercentage Then
						chkEmployerPercentage(modEnums.qgPensionFundType.qgAdditionalPensionFund).CheckState = System.Windows.Forms.CheckState.Checked
						If .ErPercent = 0 Then
							txtEmployerValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployerValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(.ErPercent), mstr_CURRENCY_FORMAT)
						End If
					Else
						chkEmployerPercentage(modEnums.qgPensionFundType.qgAdditionalPensionFund).CheckState = System.Windows.Forms.CheckState.Unchecked
						If .MPER = 0 Then
							txtEmployerValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
						Else
							txtEmployerValue(modEnums.qgPensionFundType.qgAdditionalPensionFund).Text = FormatString(CStr(.MPER), mstr_CURRENCY_FORMAT)
						End If
					End If

			End Select
		End With
		
		PopulatePensionFundMainOrAdditional = True
		
		Exit Function
ErrLabel: 
		With Err
			' Only an error whose source is still NORSAVEL, compared without regard to case, is
			' relabelled, so an error already tagged by a deeper procedure keeps that more precise
			' source as it is passed up.
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulatePensionFundMainOrAdditional"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)
		' **************************************************************************************************************
		' Description: Called from the global mdiQuickTrakEvents.ModificationActions event. Performs one of the standard
		'             actions based on the action passed in.
		' Parameters:   vlngAction - Action selected by user from global mdi form
		' Returns:      Nothing
		' *************************************************************************************************************
		
		On Error GoTo ErrLabel
		
		Select Case vlngAction
			Case modEnums.qgModificationActionEnum.qgAddNew
				ModificationAddNew()
				
			Case modEnums.qgModificationActionEnum.qgCancel
				'Do nothing as the close event should be done
			Case modEnums.qgModificationActionEnum.qgUndo
				' Undo reloads or clears the form first and then marks every area clean, including
				' the shared bank flag on gobjGlobalData, so no save prompt follows for the
				' discarded edits.
				ModificationUndo()
				Dirty = False
				DirtyAddition = False
				DirtyDeduction = False
				DirtyTaxCredit = False
				DirtyPension = False
				DirtyAEPension = False
				DirtyAEO = False
				DirtyEmpBF = False
				DirtyEmpBFNI = False
				DirtyP45 = False
				DirtyPayRate = False
				gobjGlobalData.DirtyBank = False
				
			Case modEnums.qgModificationActionEnum.qgClose
				Close()
				
			Case modEnums.qgModificationActionEnum.qgSave
				' A save goes ahead only if the payment method has its reference number and the
				' department costing validates; the dirty flags are cleared only after
				' ModificationSave returns True, so a failed save leaves them set.
				If PaymentMethodHasRefNo Then
					If ValidateDepartmentCosting Then
						If ModificationSave = True Then 'TEST added "=True"
							Dirty = False
							DirtyAddition = False
							DirtyDeduction = False
							DirtyTaxCredit = False
							DirtyPension = False
							DirtyAEPension = False
							DirtyPostponement = False
							DirtyAEO = False
							DirtyEmpBF = False
							DirtyEmpBFNI = False
							DirtyP45 = False
							DirtyPayRate = False
							gobjGlobalData.DirtyBank = False
						End If
					End If
				End If
				
		End Select
		
		Exit Sub
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.ModificationActions"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	''' <summary>
	''' Puts the form into insert mode with blank controls and defaults. When the company allows
	''' worker assessment and its duty start is not 1/1/1800, it also pre-fills the auto-enrolment
	''' section from the company's default pension fund and adds a matching pension item.
	''' </summary>
	Sub ModificationAddNew()
		
		' **************************************************************************************************************
		' Description: Clears the data from the form and sets up the form for adding a new Employee
		' Parameters: None
		' Returns:      Nothing
		' *************************************************************************************************************
		
		On Error GoTo ErrLabel
		
		Dim colEmployeeAEPensionFund As VELRERIX.clsEmployeePensionFund
		Dim blnAEPensionandPerctageSet As Boolean
		Dim lngMainPensionSchemeType As Long
		Dim blnSuppressEmployeeErrorMessages As Boolean
		
		mblnNoPostponementClicked = False
		ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert

		' The suppress-errors setting is read before ClearControls resets the checkbox, so the
		' checkbox can be set again for the new employee.
		blnSuppressEmployeeErrorMessages = gobjGlobalData.SuppressEmployeeErrorMessages
		
		ClearControls(Me)
		
		If blnSuppressEmployeeErrorMessages Then
			'ON ADD NEW, KEEP-UNCHECK CHECKBOX WITH SHOWING ERRORS, IF PREVIOUS EMPLOYEE HAD SET IT TO
			'NOT SHOW ERRORS
			chkSuppressErrors.CheckState = System.Windows.Forms.CheckState.Checked
		End If
		SetDefaultValues()

		ShowControlColourTextBox(txtStaffNumber, qgControlTypeEnum.qgControlTypeEdit)
		
		' Holiday controls are enabled only when the company's HolidayGPPer is above zero.
		If gobjGlobalData.CurrentCompany.HolidayGPPer > 0 Then
			EnableHolidayControls(True)
		Else
			EnableHolidayControls(False)
		End If
		' The pension collection is emptied before the loop below, which adds at most one default
		' auto-enrolment item.
		mcolEmployeePensionFunds.Clear()
		
		
		' ModificationMode was set to insert at the top of this method, so the main scheme type
		' here comes from the company's FKAEPensionSchemeType.
		If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
			lngMainPensionSchemeType = gobjGlobalData.CurrentCompany.FKAEPensionSchemeType
		Else
			'gets main pension if update mode. Otherwise previous main pension pk will be used.
			ReturnAEPension(lngMainPensionSchemeType, 0)
		End If
		
		Dim objPensionFunds As clsPensionFunds = New clsPensionFunds
		' If the company's pension funds cannot be read, the auto-enrolment section keeps the
		' values left by ClearControls and SetDefaultValues.
		If gobjVELRERIX.TorteTecSelectCompanyPensionFunds(CInt(gobjGlobalData.CurrentCompany.PKCompany), objPensionFunds) Then
			Dim objPensionFund As clsPensionFund
			For Each objPensionFund In objPensionFunds.CollectionObj
				'********* if the company is allowed to use Autoenrol then. .
				If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers And Not gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800# Then
					'********* automatically add the Company default Autoenrolment pension fund.((currentco.FKAEPension))
					If objPensionFund.PKPensionFund = lngMainPensionSchemeType Then
						If Not blnAEPensionandPerctageSet Then
							cboAEFundName.SelectedIndex = GetListIndexFromItemDataCbo(cboAEFundName, CInt(objPensionFund.PKPensionFund))
							gobjGlobalData.CurrentCompany.FKAEPensionSchemeType = objPensionFund.PKPensionFund
							' Percentages are filled only when above zero, so a fund with 0 leaves
							' the checkbox and value as the reset left them.
							If objPensionFund.EePercentage > 0 Then
								chkAEEmployeePercentage.Checked = True
								txtAEEmployeeValue.Text = FormatString(CStr(objPensionFund.EePercentage), mstr_CURRENCY_FORMAT)
							End If
							If objPensionFund.ErPercentage > 0 Then
								chkAEEmployerPercentage.Checked = True
								txtAEEmployerValue.Text = FormatString(CStr(objPensionFund.ErPercentage), mstr_CURRENCY_FORMAT)
							End If
							If objPensionFund.SalaryExchange Then
								chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Checked
							Else
								chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Unchecked
							End If
							txtNICReinvestment.Text = objPensionFund.ErNICReinvestment.ToString(mstr_CURRENCY_FORMAT)
							PopulatePostponementDate(gobjGlobalData.CurrentCompany.FKLUPayFrequency)
							colEmployeeAEPensionFund = mcolEmployeePensionFunds.Add("")
							' Both -1 and 0 are treated as no group and the first list entry is
							' selected; the payment source below follows the same rule.
							If objPensionFund.FKAEGroup = -1 Or objPensionFund.FKAEGroup = 0 Then
								cboAEGroup.SelectedIndex = 0
							Else
								cboAEGroup.SelectedIndex = GetListIndexFromItemDataCbo(cboAEGroup, CInt(objPensionFund.FKAEGroup))
							End If
							If objPensionFund.FKPaymentSource = -1 Or objPensionFund.FKPaymentSource = 0 Then
								cboPaymentSource.SelectedIndex = 0
							Else
								cboPaymentSource.SelectedIndex = GetListIndexFromItemDataCbo(cboPaymentSource, CInt(objPensionFund.FKPaymentSource))
							End If
							' The item added above is filled only after all the auto-enrolment
							' controls have been set.
							PopulatePensionFundCollection(False, colEmployeeAEPensionFund, True)
							blnAEPensionandPerctageSet = True
						End If
					End If
				End If
			Next
		End If
		
		ShowControlColourTextBox(txtStartPayWM, qgControlTypeEnum.qgControlTypedisplay)
		tabEmployee.SelectedIndex = 0 'Sets first tab to be initialised
		
		' The objects and child collections of the previously shown employee are dropped, so
		' nothing from that record is carried into the insert.
		mobjBankAccount = Nothing
		mobjEmployee = Nothing
		mobjEmployeeBF = Nothing
		mcolEmployeeAdditions.Clear()
		mcolEmployeeBFNIs.Clear()
		mcolDepartmentCostings.Clear()
		mcolEmployeeDeductions.Clear()
		mcolTaxCredits.Clear()
		mcolEmployeeAEOs.Clear()
		mcolPayHistorys.Clear()
		DirtyPayRate = False
		
		Dirty = True 'Set as true so that the user
		'gets the save changes message and also
		'to allow the GetNext to be doDirtyFieldsEmployeeChanges
		DirtyAddition = False
		DirtyDeduction = False
		DirtyTaxCredit = False
		DirtyPension = False
		DirtyAEO = False
		DirtyEmpBF = False
		DirtyEmpBFNI = False
		DirtyP45 = False
		DirtyPrevEmp = False
		gobjGlobalData.DirtyBank = False
		
		' In update start mode the first tab is shown and focus is put on the staff number field.
		If StartMode = qgModificationModeEnum.qgModificationModeUpdate Then
			If tabEmployee.SelectedIndex <> 0 Then
				tabEmployee.SelectedIndex = 0
			End If
			txtStaffNumber.Focus()
		End If
		
		Exit Sub
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.ModificationAddNew"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	''' <summary>
	''' Saves the form in the current ModificationMode and returns True unless the insert or update
	''' fails. It has no error handler of its own, so errors pass to ModificationActions, whose
	''' handler relabels them.
	''' </summary>
	Function ModificationSave()
		Dim blnResult As Boolean = True
		
		Dim objEmployees As clsEmployees
		Dim dblP11Tax As Double
		Dim objDataItem As DataItem
		Dim lngCount As Integer
		dblP11Tax = 1
		
		If Not mobjEmployee Is Nothing Then
			' For a loaded employee, a change to the surname, forenames or staff number sets
			' RepopulateCbos, so the lookup combos are rebuilt after the save.
			If txtSurname.Text <> mobjEmployee.Surname Or txtForenames.Text <> mobjEmployee.Forenames Or txtStaffNumber.Text <> mobjEmployee.StaffNo Then
				RepopulateCbos = True
			Else
				RepopulateCbos = False
			End If
			
			' An employee saved as On-hold while the company is RTI-enabled is saved with
			' irregular payments ticked.
			If cboPayrollStatus.Text = "On-hold" And gobjGlobalData.CurrentCompany.RTIEnabled Then chkIrregularPayments.Checked = True
		End If
		'''************** ONLY CALL THIS MID YEAR - IE BUT NOT ON OR AFTER EOY AS THEY HAVE BEEN DONE
		If Not mcolDeletedPensionPK Is Nothing Then DeletePensions(mcolDeletedPensionPK)
		
		Select Case ModificationMode
			Case modEnums.qgModificationModeEnum.qgModificationModeInsert
				If InsertData() Then
					'Open up the employees collection to obtain the position of the Employee
					objEmployees = New clsEmployees
					' The worker count is reloaded from the database here and incremented by one
					' at the end of this branch.
					gobjGlobalData.EmployeeCount = gobjVELRERIX.TorteTecSelectEmployeeWorkers
					' The P11 tax on the form is kept before the combos and employee are reloaded.
					' It is then written back with Populated turned off and formatted to 2
					' decimals, so the reload does not replace the typed value.
					dblP11Tax = CDbl(txtP11Tax.Text)
					PopulateEmployeeComboFaster()
					' mlngPKEmployee holds the key InsertData gave the new employee; this loop
					' finds its position in the rebuilt combo so it can be selected, and the staff
					' number combo is searched the same way.
					For lngCount = 0 To cboEmployee.Items.Count - 1
						objDataItem = cboEmployee.Items.Item(lngCount)
						If objDataItem.ID = mlngPKEmployee Then
							Exit For
						End If
					Next lngCount
					If lngCount > cboEmployee.Items.Count Then
						lngCount = cboEmployee.Items.Count
					End If
					
					cboEmployee.SelectedIndex = lngCount
					
					'Set the selected index on the cboStaffNumber Combobox
					For lngCount = 0 To cboStaffNumber.Items.Count - 1
						objDataItem = cboStaffNumber.Items.Item(lngCount)
						If objDataItem.ID = mlngPKEmployee Then
							Exit For
						End If
					Next lngCount
					cboStaffNumber.SelectedIndex = lngCount
					
					' The new employee is reloaded and published as the current employee, which
					' the P45 check below reads.
					PopulateCurrentEmployee()
					gobjGlobalData.CurrentEmployee = mobjEmployee
					Populated = False
					txtP11Tax.Text = CStr(dblP11Tax)
					FormatNumber_Renamed(txtP11Tax, 2)
					Populated = True
					
					gobjGlobalData.EmployeeCount = gobjGlobalData.EmployeeCount + 1
				Else
					blnResult = False
				End If
				
			Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
				' The message box appears only when a folder named TALMEVIK DEV MSG exists under
				' the current working directory.
				If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
					MsgBox("UpdateData")
				End If
				
				If UpdateData() Then
					PopulateCurrentEmployee()
				Else
					blnResult = False
				End If
				
		End Select
		
		
		' The P45 report menu is enabled only for an employee whose status text is Left and who is
		' not a subcontractor.
		If cboPayrollStatus.Text = "Left" And Not gobjGlobalData.CurrentEmployee.Subcontractor Then
			frmMDI.mnuReportsEmployeeP45.Enabled = True
		Else
			frmMDI.mnuReportsEmployeeP45.Enabled = False
		End If
		
		' EmployeeChangedandSaved is set only when the name changed and the save succeeded.
		If EmployeeNameChanged And blnResult Then
			EmployeeChangedandSaved = True
		End If
		
		ShowProRataControls()
		
		'******* IN ADD NEW MODE DOING A SAVE SO THAT LATER THE STAFF NO. IS LATER UPDATED - THE EMPLOYEE CBO IS NOW OUT OF DATE - ROW ADDED TO TABLE **************
		'******* SO THE FORM NEEDS TO CALL THE ROUTINE THAT RE-POPULATES IT - IN THE SAME ORDER AS WHEN THE FORM WAS POPULATED.
		If RepopulateCbos Then
			RepopulateEmployeeStaffCbo()
			Dirty = False
		End If
		
		'Update the employee on the GALRALIA system
		If gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID > 0 And Not mobjEmployee Is Nothing Then
			' A GALRALIA employee is matched by staff number, so the update is skipped when none has
			' been entered.
			If mobjEmployee.StaffNo = "" Then
				MsgBox("The GALRALIA employee could not be updated because the Staff Number has not been entered.")
			Else
				Call UpdateGALRALIAEmployee(mobjEmployee, gobjGlobalData.CurrentConfiguration.GALRALIAServerName, _
																	gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName, CInt(gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID), _
																	CInt(gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID), _
																	mobjEmployee.StaffNo)
			End If
		End If
		
		Return blnResult
	End Function
	
	''' <summary>
	''' Discards edits. When the company has employees and one is loaded, a record in update mode is
	''' unlocked and then reloaded from storage; otherwise the pay history is emptied and the form
	''' is reset to a blank record with defaults.
	''' </summary>
	Function ModificationUndo()
		
		' **************************************************************************************************************
		' Description:  Restores changes made to the current record.
		' Parameters:   None
		' Returns:      True on success
		' *************************************************************************************************************
		
		On Error GoTo ErrLabel
		
		Dim strUser As String
		Dim datTime As Date
		
		If mrstEmployeesForCompanys.RecordCount > 0 And Not mobjEmployee Is Nothing Then
			If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
				strUser = gobjGlobalData.CurrentUser.UserName
				' When the unlock fails, the warning reports strUser and datTime as they stand
				' after the call.
				If LockUnlockEmployee(CInt(Me.mobjEmployee.PKEmployee), VELRERIX.clsQTACBL.TorteTecRecLockEnum.TorteTecRecLockUnlock, strUser, datTime) Then
					' The in-memory employee is marked unlocked only when the stored unlock
					' succeeded.
					With mobjEmployee
						.Locked = False
						.LockedBy = ""
						.LockedDate = DateNotDefined()
					End With
				Else
					DisplayWarningMessage("Employee record was locked by " & strUser & " at " & datTime & ".")
				End If
			End If
			PopulateCurrentEmployee()
			
		Else
			mcolPayHistorys.Clear()
			ClearControls(Me)
			SetDefaultValues()
			
		End If

		ModificationUndo = True

		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.ModificationUndo"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	
	''' <summary>
	''' Inserts the bank account, the employee and the related records inside one database
	''' transaction, committing when the checked steps succeed and rolling back otherwise. On
	''' success it stores the new employee key in mlngPKEmployee; a failure that carries a message
	''' is shown to the user.
	''' </summary>
	Private Function InsertData() As Boolean
		
		Dim objEmployee As clsEmployees
		Dim lngFKBankAccount As Integer
		Dim lngFKEmployee As Integer
		Dim objAudit As clsAudits
		
		' **************************************************************************************************************
		' Description:  Add new entities to the database
		' Parameters:   None
		' Returns:      Boolean (Success = True)
		' *************************************************************************************************************
		
		On Error GoTo ErrLabel
		
		Dim frmMainForm As frmMain
		Dim fCollection As System.Windows.Forms.FormCollection
		fCollection = System.Windows.Forms.Application.OpenForms
		' The main form is looked up by name among the open forms; it must be open, because its
		' PopulateFromPayHistory is called after the employee is updated.
		frmMainForm = fCollection.Item("frmMain")
		
		InsertData = True
		Dim strMsg As String = ""
		' (Preferably, execute all functions that write to the database within a transaction)
		InsertData = gobjVELRERIX.TorteTecBeginTransaction
		If InsertData Then
			If InsertBankAccount(lngFKBankAccount) Then
				objAudit = New clsAudits
				' The most recent Audit row is fetched now and linked to the new employee once its
				' key is known.
				InsertData = gobjVELRERIX.TorteTecSelectEntityLatest("Audit", 0, objAudit)
				objEmployee = New clsEmployees
				' Firstly, check that the bank account does not already exist...
				If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "BankAccount", lngFKBankAccount, objEmployee, "") Then
					strMsg = "Employee Details could not be inserted because the bank account details already exist for employee " & CStr(objEmployee.Item(1).Forenames) & " " & CStr(objEmployee.Item(1).Surname) & "." & vbCrLf & vbCrLf & "Please try re-saving the employee."
					InsertData = False
				Else
					InsertData = True
				End If

				If InsertData Then
					' InsertEmployee gives back the new key in lngFKEmployee, which every later
					' insert uses as the employee foreign key.
					If InsertEmployee(lngFKBankAccount, lngFKEmployee) Then
						objAudit.Item(1).FKEmployee = lngFKEmployee
						InsertData = gobjVELRERIX.TorteTecUpdateEntity("Audit", objAudit.Item(1))
						InsertData = True
					Else
						' An empty strMsg means no message is shown, as for a failed bank account
						' insert.
						InsertData = False
						strMsg = ""
					End If
				End If
			Else
				InsertData = False
				strMsg = ""
			End If


			If InsertData Then
				' These child inserts run in a fixed order and their results are not checked, so
				' the final employee update decides whether the transaction is committed.
				InsertEmployeeAdditions(lngFKEmployee)
				InsertEmployeeDeductions(lngFKEmployee)
				InsertEmployeeAEOs(lngFKEmployee)
				InsertTaxCredits(lngFKEmployee)
				InsertEmployeePensionFunds(lngFKEmployee)
				InsertEmployeeAEPensionFunds(lngFKEmployee)
				InsertDepartmentCosting(lngFKEmployee)
				InsertPreviousEmployment(lngFKEmployee)
				InsertPayHistory(lngFKEmployee)
				' STC721 - Insert the P46 declaration record, if appropriate
				InsertP46Declaration(lngFKEmployee)

				SaveAEHistoryfromBF(lngFKEmployee)
				
				' Postponement is worked out from the new employee's pay frequency; the date is
				' copied to the employee only when No postponement is not ticked.
				PopulatePostponementDate(mobjEmployee.FKLUPayFrequency)
				
				If IsDate(dtpPostponement.Value) And Not chkNoPostponement.Checked Then
					mobjEmployee.WorkerPostponeDate = dtpPostponement.Value
				End If
				
				' A row still marked Sent (in step with the portal) is marked to be sent again
				' before the final update, as elsewhere in this form.
				If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
					mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
				End If
				' The employee row is written again, so the postponement date and portal status
				' set above are stored in the same transaction.
				InsertData = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)
				frmMainForm.PopulateFromPayHistory(1, lngFKEmployee, True)
			End If

			' (Executes if sucessful and transaction is open (default = True))
			If InsertData Then
				' A failed commit or rollback makes the result False and sets a message; after a
				' successful rollback the result stays False from the earlier failure.
				If gobjVELRERIX.TorteTecCommitTransaction Then
				Else
					strMsg = "Failed to commit transaction"
					InsertData = False
				End If
			Else
				If gobjVELRERIX.TorteTecRollbackTransaction Then
				Else
					strMsg = "Failed to rollback the transaction"
					InsertData = False
				End If
			End If
		Else
			strMsg = "Failed to open transaction"
		End If
		
		If InsertData = False Then
			If strMsg <> "" Then
				DisplayInformationMessage(strMsg)
			End If
		Else
			' The key is kept only on success; ModificationSave uses it to find the new employee
			' in the combos.
			mlngPKEmployee = lngFKEmployee
		End If
		
		frmMainForm = Nothing
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.InsertData"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Keeps the auto-enrolment history of a newly inserted employee in step with the
	''' brought-forward values, then clears the opt-out state when the form gives no last opt-out
	''' date.
	''' </summary>
	Private Function SaveAEHistoryfromBF(ByVal vlngFKEmployee As Integer) As Boolean
		
		Dim objAutoEnrolHistorys As New clsAutoEnrolHistorys
		
		On Error GoTo ErrLabel
		
		' ********* AUTO ENROL  - before of the payroll.     *************
		
		' ******** if there are no AutoenrolmentHistorys records then automatically add an AutoenrolHistory record.
		' have we already loaded an AutoenrolHistory record for the current employee?
		If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngFKEmployee, objAutoEnrolHistorys, "") Then
			'If the payroll hasn't yet started then you can delete incorrect data and re-enter as often as you like.
			' If the payroll hasn't started then delete all the AEHistory
			' records for the employee and replace
			Dim objPays As clsPays
			objPays = New clsPays
			
			' UpdateAEHistoryfromBF is called only when the pay lookup for mobjEmployee's key
			' returns False and finds no pays.
			If Not gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(Me.mobjEmployee.PKEmployee), objPays) Then
				If objPays.Count = 0 Then
					UpdateAEHistoryfromBF(vlngFKEmployee, objAutoEnrolHistorys)
				End If
			End If
		Else
			' When the history lookup fails and the collection is empty, a first history record is
			' created from the brought-forward values.
			If objAutoEnrolHistorys.Count = 0 Then
				InsertAEHistoryfromBF(vlngFKEmployee)
			End If
		End If
		
		'*** no need to keep old values of EmployeeAEOptOutDate
		If mdtmBFOptOut > #1/1/1901# Then
			' if the new worker is Autoenrolment assessed up front, and had previously opted out before they were first PAYED under new payroll then. . .
			If mecDateEmpLastOptedOut.Text = DateEmpty() Then
				' Reached when the brought-forward opt-out date is later than 1/1/1901 but the
				' form's last opted-out date is empty; the employee's opt-out state is then set to
				' False.
				SetEmployeeOptOutState(vlngFKEmployee, False)
			End If
		End If
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.SaveAEHistoryfromBF"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
End Class
