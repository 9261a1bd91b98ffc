Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Fills txtNINumber with a default number built from the date of birth and gender. Returns
	''' True when it finishes; a failure comes back as a raised error, not as False.
	''' </summary>
	Private Function AssignNINumber() As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnGender As Boolean
		
		' Nothing happens until a date of birth is entered. The text is passed through CDate, so
		' text it cannot convert raises and goes to ErrLabel.
		If mecDOB.Text <> DateEmpty() Then
			
			' Only a blank number or one of the two default numbers is replaced. A number typed by
			' the user therefore survives a later change of date of birth or gender, while a
			' default one is rebuilt.
			If txtNINumber.Text = mstr_DEFAULT_NI_NUMBER_MALE Or txtNINumber.Text = mstr_DEFAULT_NI_NUMBER_FEMALE Or txtNINumber.Text = "" Then
				
				If optGender(0).Checked = True Then
					blnGender = True
				Else
					blnGender = False
				End If
				'UPGRADE_WARNING: Couldn't resolve default property of object mecDOB.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				txtNINumber.Text = CreateNINumber(CDate(mecDOB.Text), blnGender)
			End If
			
		End If
		
		AssignNINumber = True
		
CleanUp: 
		Exit Function
		
ErrLabel: 
		' Source is rewritten only while it still reads "NORSAVEL" in any case. The innermost
		' handler that catches the error stamps its own name, and outer handlers leave that name
		' in place when they re-raise.
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.AssignNINumber"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		
	End Function
	
	''' <summary>
	''' Returns True when the screen shows Left or Deceased and the stored status is not that same
	''' value. Moving from Left to Deceased, or back again, therefore also counts.
	''' </summary>
	Private Function HasEmployeeJustBecomeALeaver() As Boolean
		
		On Error GoTo ErrLabel
		
		Dim colLUPayrollStatuss As clsLUPayrollStatuss
		Dim objLUPayrollStatus As clsLUPayrollStatus
		Dim strEmployeePayrollStatus As String
		Dim strEmployeeLeavingStatus As String
		
		
		'UPGRADE_NOTE: Object colLUPayrollStatuss may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		colLUPayrollStatuss = Nothing
		'UPGRADE_NOTE: Object objLUPayrollStatus may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objLUPayrollStatus = Nothing
		strEmployeePayrollStatus = ""
		
		' The stored status is read only in update mode. For a new employee it stays "", so
		' choosing Left or Deceased on a new record returns True.
		If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
			colLUPayrollStatuss = New clsLUPayrollStatuss
			SelectLUPayrollStatusRecords(colLUPayrollStatuss)
			For	Each objLUPayrollStatus In colLUPayrollStatuss.CollectionObj
				
				' The first lookup row whose key matches the employee's FKLUPayrollStatus wins. If
				' no row matches, the stored status stays "".
				If objLUPayrollStatus.PKLUPayrollStatus = gobjGlobalData.CurrentEmployee.FKLUPayrollStatus Then
					strEmployeePayrollStatus = objLUPayrollStatus.PayrollStatus
					Exit For
				End If
			Next 
		End If
		
		If Trim(cboPayrollStatus.Text) = "Left" And (Trim(strEmployeePayrollStatus) <> "Left") Then
			HasEmployeeJustBecomeALeaver = True
			
		ElseIf Trim(cboPayrollStatus.Text) = "Deceased" And (Trim(strEmployeePayrollStatus) <> "Deceased") Then 
			HasEmployeeJustBecomeALeaver = True
		Else
			HasEmployeeJustBecomeALeaver = False
		End If
		
		
		
CleanUp: 
		colLUPayrollStatuss = Nothing
		objLUPayrollStatus = Nothing
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.HasEmployeeJustBecomeALeaver"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Returns True only when the stored status is Left or Deceased and the screen now shows
	''' neither, i.e. a leaver being put back. It is always False outside update mode, because the
	''' stored status is then "".
	''' </summary>
	Private Function EmployeeAlreadyLeaverOrDeceased() As Boolean
		
		On Error GoTo ErrLabel
		
		Dim colLUPayrollStatuss As clsLUPayrollStatuss
		Dim objLUPayrollStatus As clsLUPayrollStatus
		Dim strEmployeePayrollStatus As String
		Dim strEmployeeLeavingStatus As String
		
		'UPGRADE_NOTE: Object colLUPayrollStatuss may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		colLUPayrollStatuss = Nothing
		'UPGRADE_NOTE: Object objLUPayrollStatus may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objLUPayrollStatus = Nothing
		strEmployeePayrollStatus = ""
		
		If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
			colLUPayrollStatuss = New clsLUPayrollStatuss
			SelectLUPayrollStatusRecords(colLUPayrollStatuss)
			For	Each objLUPayrollStatus In colLUPayrollStatuss.CollectionObj
				
				If objLUPayrollStatus.PKLUPayrollStatus = gobjGlobalData.CurrentEmployee.FKLUPayrollStatus Then
					strEmployeePayrollStatus = objLUPayrollStatus.PayrollStatus
					Exit For
				End If
			Next 
		End If
		
		If Not (Trim(cboPayrollStatus.Text) = "Left") And Not (Trim(cboPayrollStatus.Text) = "Deceased") And (Trim(strEmployeePayrollStatus) = "Left" Or Trim(strEmployeePayrollStatus) = "Deceased") Then
			EmployeeAlreadyLeaverOrDeceased = True
			
		Else
			EmployeeAlreadyLeaverOrDeceased = False
		End If
		
CleanUp: 
		colLUPayrollStatuss = Nothing
		objLUPayrollStatus = Nothing
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.HasEmployeeJustBecomeALeaver"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Resets the pay-rate entry line: pay frequency, effective date, calculation type, salaried
	''' flag and zeroed rates.
	''' </summary>
	Private Function ClearEditLinePayRate() As Object
		
		On Error GoTo ErrLabel
		Dim PayFrequency As DataItem
		Dim lngindex As Long
		Dim lngPay As Long
        'UPGRADE_NOTE: blnCancelEdit was upgraded to blnCancelEdit_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        Dim blnCancelEdit_Renamed As Boolean
		Dim colPays As clsPays
		Dim objPay As clsPay
		Dim objEmployeeBF As clsEmployeeBF
		Dim colEmployeeBFs As clsEmployeeBFs
		
		' With no pay history the company frequency is the default. With history the employee's
		' own frequency is used, unless it is 0, which falls back to the company's.
		If mcolPayHistorys.Count = 0 Then
			cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboPayFrequency, gobjGlobalData.CurrentCompany.FKLUPayFrequency)
		Else
			If gobjGlobalData.CurrentEmployee.FKLUPayFrequency = 0 Then
				cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboPayFrequency, gobjGlobalData.CurrentCompany.FKLUPayFrequency)
			Else
				cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboPayFrequency, gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
			End If
		End If
		
		colPays = New clsPays
		'Need to check for any paid pays, so the last pay week number can be identified and all others massively reduced
		'for the last pay week number
		If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPays) Then
		End If
		
		' lngPay is the pay week or month number that the effective date is built from.
		' txtStartPayWM is honoured only when there are pays but no pay history. With no pays it
		' is forced to 1, and with both collections non-empty it stays 0 at this point.
		If mcolPayHistorys.Count = 0 Or colPays.Count = 0 Then
			If IsNumeric(txtStartPayWM.Text) Then
				' CInt rounds a fractional entry, so "3.6" gives 4; a value outside the Integer
				' range raises.
				lngPay = CInt(txtStartPayWM.Text)
			Else
				lngPay = 1
			End If
			If colPays.Count = 0 Then
				lngPay = 1
			End If
		End If
		
		' A LastPayWM of 0 is taken as no period paid yet. The date then comes from
		' brought-forward data or the company option rather than from the next period.
		If gobjGlobalData.CurrentEmployee.LastPayWM = 0 Then
			colEmployeeBFs = New clsEmployeeBFs
			' An unsaved employee (PKEmployee 0) is never looked up for brought-forward rows and
			' goes straight to the company option.
			If gobjGlobalData.CurrentEmployee.PKEmployee = 0 Then
				blnCancelEdit_Renamed = True
			Else
				If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), colEmployeeBFs, "") Then
					' If the employee has brought forward records then
					'Set the effective date to the start of the month he should start in relation to payweek number
					objEmployeeBF = colEmployeeBFs.Item(1)
					' Only the first brought-forward row is used; its TaxWM picks the period whose
					' start becomes the effective date.
					mecEffectiveDate.Text = FormatString(ReturnStartOfPayPeriod(cboPayFrequency.Text, objEmployeeBF.TaxWM), DateFormat())
					blnCancelEdit_Renamed = False
				Else
					blnCancelEdit_Renamed = True
				End If
			End If
			If blnCancelEdit_Renamed = True Then
				'New Employee Entry with no pays and so no bfs - so the company effectivedateoption holds
				
				'Options are 0 to 2
				'0=Default to first payweek of month of starting paying employee
				'1=Default to this employees date joined if present otherwise to the first payweek of the month commencing in
				'2=Default to first pay of following month of joining
				Select Case gobjGlobalData.CurrentCompany.EffectiveDateOption
					' An EffectiveDateOption other than 0, 1 or 2 matches no case and leaves
					' mecEffectiveDate unchanged.
					Case 2
						mecEffectiveDate.Text = FormatString(ReturnStartOfPayPeriod(cboPayFrequency.Text, lngPay), DateFormat())
					Case 1
						If IsDate(mecDateJoined.Text) = False Then
							mecEffectiveDate.Text = FormatString(ReturnStartOfPayPeriod(cboPayFrequency.Text, lngPay), DateFormat())
						Else
							' The date joined is used only once IsDate accepts it.
							mecEffectiveDate.Text = FormatString(mecDateJoined.Text, DateFormat())
						End If
					Case 0
						mecEffectiveDate.Text = FormatString(ReturnDayBeforeFirstPayPeriod(cboPayFrequency.Text), DateFormat())
				End Select
				
			End If
			
		Else
			
			' This is the next period after LastPayWM, stepped by the period length in weeks or
			' months. For example, last 8 on 2-weekly gives 10, and last 3 on Quarterly gives 6.
			' Half-Yearly is fixed at 12. These labels must match the combo text exactly; any
			' other text leaves lngPay at the value set above.
			Select Case cboPayFrequency.Text
				Case "Monthly", "Weekly"
					lngPay = gobjGlobalData.CurrentEmployee.LastPayWM + 1
				Case "2-weekly"
					lngPay = gobjGlobalData.CurrentEmployee.LastPayWM + 2
				Case "4-weekly"
					lngPay = gobjGlobalData.CurrentEmployee.LastPayWM + 4
				Case "Quarterly"
					lngPay = gobjGlobalData.CurrentEmployee.LastPayWM + 3
				Case "Half-Yearly"
					lngPay = 12
				Case Else
			End Select
			mecEffectiveDate.Text = FormatString(ReturnStartOfPayPeriod(cboPayFrequency.Text, lngPay), DateFormat())
		End If
		
		' Without pay history, the company's CalculationType is matched against each item's
		' DataItem ID. If no item matches, the selection is left as it was.
		If mcolPayHistorys.Count = 0 Then
			If Not mobjCompany Is Nothing Then
				'UPGRADE_WARNING: Couldn't resolve default property of object PayFrequency.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				For lngindex = 0 To cboCalculationType.Items.Count - 1
					PayFrequency = CType(cboCalculationType.Items.Item(lngindex), DataItem)
					If CDbl(PayFrequency.ID) = mobjCompany.CalculationType Then
						cboCalculationType.SelectedIndex = lngindex
						Exit For
					End If
				Next lngindex
			Else
				cboCalculationType.SelectedIndex = 0
			End If
		Else
			If cboCalculationType.Items.Count = 1 Then
				cboCalculationType.SelectedIndex = 0
			Else
				' With history, the stored CalculationType is used directly as a list position, so
				' the item order must match the stored values. A position outside the list raises.
				cboCalculationType.SelectedIndex = gobjGlobalData.CurrentEmployee.CalculationType
			End If
		End If
        ' Salaried needs all three conditions: a salaried company, a calculation type other than
        ' "Umbrella", and hourly net calculations switched off. The flag is written to
        ' CurrentEmployee as well as to the checkbox.
        If gobjGlobalData.CurrentCompany.Salaried And cboCalculationType.Text <> "Umbrella" And gobjGlobalData.CurrentConfiguration.HourlyNetCalculations = False Then
            chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked
            gobjGlobalData.CurrentEmployee.Salaried = True
        Else
            chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
            gobjGlobalData.CurrentEmployee.Salaried = False
        End If
        txtStandardHours.Text = "0.00"

        txtRatePerHour.Text = "0.0000"

        txtPayRate.Text = "0.00"
		
		ClearEditLinePayRate = True
		
CleanUp: 
		'UPGRADE_NOTE: Object PayFrequency may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		PayFrequency = Nothing
		'UPGRADE_NOTE: Object colPays may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		colPays = Nothing
		'UPGRADE_NOTE: Object objPay may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objPay = Nothing
		'UPGRADE_NOTE: Object objEmployeeBF may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objEmployeeBF = Nothing
		'UPGRADE_NOTE: Object colEmployeeBFs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		colEmployeeBFs = Nothing
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.ClearEditLinePayRate"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Blanks every field on the addition entry line. A SelectedIndex of -1 leaves each combo with
	''' no selection.
	''' </summary>
	Private Function ClearEditLineAddition() As Object
		
		On Error GoTo ErrLabel
		
		cboAdditionDescription.SelectedIndex = -1
		chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkAdditionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
		'UPGRADE_WARNING: Couldn't resolve default property of object txtAdditionRateHours.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtAdditionRateHours.Text = "0.0000"
		'UPGRADE_WARNING: Couldn't resolve default property of object txtAdditionRateFactor.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtAdditionRateFactor.Text = "0.00"
		txtAdditionAmount.Text = "0.00"
		cboCustomerCode.SelectedIndex = -1
		cboBillingRateCode.SelectedIndex = -1
        txtPayandBillRef.Text = ""
		
		cboGLCodeAddition.SelectedIndex = -1
		
        cboAddDepartment.SelectedIndex = -1
		
		ClearEditLineAddition = True
		
CleanUp: 
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.ClearEditLineAddition"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Function ClearEditLineDeduction() As Object
		
		On Error GoTo ErrLabel
		
		cboDeductionDescription.SelectedIndex = -1
		chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkDeductionNi.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkDeductionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtDeductionStartingAmount.Text = "0.00"
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mecStartDate.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mecStartDate.Mask = ""
		' The mask is already off while the text is blanked. DateMask() then puts it back, leaving
		' an empty date field that still takes masked input.
		mecStartDate.Text = ""
		mecStartDate.Mask = DateMask()
		
		txtDeductionAmount.Text = "0.00"
		txtDeductionBalance.Text = " "
        ' BACSDeduction is reset too, so a BACS flag from the previous line does not carry into
        ' the next one.
        BACSDeduction = False
		
		ClearEditLineDeduction = True
		
CleanUp: 
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.ClearEditLineDeduction"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Tooltips are cleared along with each value, so hints from the previously shown order do not
	''' stay on an empty field.
	''' </summary>
	Private Function ClearEditLineAEO() As Object
		
		On Error GoTo ErrLabel
		
		txtProtectedEarnings.Text = "0.00"
		ToolTip1.SetToolTip(txtProtectedEarnings, "")
		txtAOEIssuingBodyReference.Text = ""
		ToolTip1.SetToolTip(txtAOEIssuingBodyReference, "")
		txtReference.Text = ""
		ToolTip1.SetToolTip(txtReference, "")
		txtAEOStartingAmount.Text = "0.00"
		ToolTip1.SetToolTip(txtAEOStartingAmount, "")
		'UPGRADE_WARNING: Couldn't resolve default property of object mecDateofIssue.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mecDateofIssue.Mask = ""
		mecDateofIssue.Text = ""
		mecDateofIssue.Mask = DateMask()
		ToolTip1.SetToolTip(mecDateofIssue, "")
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mecAEODateReceived.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mecAEODateReceived.Mask = ""
		mecAEODateReceived.Text = ""
		mecAEODateReceived.Mask = DateMask()
		ToolTip1.SetToolTip(mecAEODateReceived, "")
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mecAEOStartDate.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mecAEOStartDate.Mask = ""
		mecAEOStartDate.Text = ""
		mecAEOStartDate.Mask = DateMask()
		ToolTip1.SetToolTip(mecAEOStartDate, "")
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mecFinishDate.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mecFinishDate.Mask = ""
		mecFinishDate.Text = ""
		mecFinishDate.Mask = DateMask()
		ToolTip1.SetToolTip(mecFinishDate, "")
		
		txtAEOAmount.Text = "0.00"
		ToolTip1.SetToolTip(txtAEOAmount, "")
		txtAEOBalance.Text = ""
		ToolTip1.SetToolTip(txtAEOBalance, "")
		chkApplyAdminCharge.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkCAOEARequired.CheckState = System.Windows.Forms.CheckState.Unchecked
		
		ClearEditLineAEO = True
		
CleanUp: 
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.ClearEditLineAEO"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Sub ClearEditLineTaxCredit()
		
		On Error GoTo ErrLabel
		
		Exit Sub
		
CleanUp: 
		Exit Sub
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.ClearEditLineTaxCredit"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	''' <summary>
	''' Resets pension fund rows. qgAEPension clears the auto-enrolment fields, and qgPensionMain
	''' clears row 0 only. qgPensionAdditional clears every row from lngStartIndex to
	''' cboFundName.UBound.
	''' </summary>
	Private Function ClearPensionFund(ByVal vlngPensionFundType As qgPensionFundType) As Object
		
		On Error GoTo ErrLabel
		
		Dim lngIndex As Integer
		Dim lngStartIndex As Integer
		Dim blnPopulated As Boolean
		
		Select Case vlngPensionFundType
			Case qgPensionFundType.qgPensionMain
				lngStartIndex = 0
			Case qgPensionFundType.qgPensionAdditional, qgPensionFundType.qgAEPension
				lngStartIndex = 1
		End Select
		
		If vlngPensionFundType = qgPensionFundType.qgAEPension Then
			
			txtAEPKEmployeePensionFund.Text = ""
			cboAEFundName.SelectedIndex = 0
			txtAESchemeReference.Text = ""
			chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
			txtAEEmployeeValue.Text = FormatString(0, mstr_CURRENCY_FORMAT)
			chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
			txtAEEmployerValue.Text = FormatString(0, mstr_CURRENCY_FORMAT)
			
			txtEmployeeAVCValue.Text = FormatString(0, mstr_CURRENCY_FORMAT)
				chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
				
			chkDBTransitionalPeriod.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkActiveAEPension.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkAlreadyInQualifyingScheme.CheckState = System.Windows.Forms.CheckState.Unchecked
			
			' Populated is saved and held False only for the salary-exchange change, then put back
			' to whatever value it had.
			blnPopulated = Populated
			Populated = False
			chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Unchecked
			Populated = blnPopulated
			txtNICReinvestment.Text = FormatString(0, mstr_CURRENCY_FORMAT)
			
			mecPostponementDate.Text = DateEmpty()
			' The items are cleared before the text is set, so no earlier postponement dates
			' remain in the list.
			cboPostponementDate.Items.Clear()
			cboPostponementDate.Text = DateEmpty()
			cboPostponementDate.Tag = ""
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mecDateEmpLastOptedOut.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mecDateEmpLastOptedOut.Text = ""
			mecDateEmpLastOptedOut.Mask = DateMask()
			
            'UPGRADE_WARNING: Couldn't resolve default property of object mecPensionEndDate.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mecPensionEndDate.Text = ""
            mecPensionEndDate.Mask = DateMask()

			'UPGRADE_WARNING: Couldn't resolve default property of object mecDateEmpCeasedContribs.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mecDateEmpCeasedContribs.Mask = ""
			mecDateEmpCeasedContribs.Text = ""
			mecDateEmpCeasedContribs.Mask = DateMask()
			
		Else
			
			For lngIndex = lngStartIndex To cboFundName.UBound
				txtPKEmployeePensionFund(lngIndex).Text = ""
                cboFundName(lngIndex).SelectedIndex = 0
				txtSchemeReference(lngIndex).Text = ""
                cboSchemeType(lngIndex).SelectedIndex = 0
				chkEmployeePercentage(lngIndex).CheckState = System.Windows.Forms.CheckState.Unchecked
				txtEmployeeValue(lngIndex).Text = FormatString(0, mstr_CURRENCY_FORMAT)
				chkEmployerPercentage(lngIndex).CheckState = System.Windows.Forms.CheckState.Unchecked
				txtEmployerValue(lngIndex).Text = FormatString(0, mstr_CURRENCY_FORMAT)
				If vlngPensionFundType = qgPensionFundType.qgPensionMain Then
					Exit For
				End If
			Next lngIndex
			
		End If
		
		ClearPensionFund = True
		
CleanUp: 
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.ClearPensionFund"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Shows warning labels for the given NI category letter. Letters are matched with InStr, so an
	''' empty letter counts as found in every list.
	''' </summary>
	Private Function DisplayNIMessage(ByVal vstrNICodeLetter As String) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnECONpresent As Boolean
		Dim blnSCONpresent As Boolean
		Dim blnOrSCONpresent As Boolean
		Dim blnSuccess As Boolean
		Dim lngIndex As Integer
		Dim objPensionFund As clsPensionFund
		Dim colPensionFunds As clsPensionFunds
        Dim objEmployeePensionFund As clsEmployeePensionFund
		Dim strMessage As String
		Dim strMessageTitle As String
		Dim lngBoxStyle As Long
		Dim strCalculationNewTaxYear As String
		
		
        ' One linked fund with a non-empty SCONCOMP or SCONCOSR is enough to set each flag. The
        ' flags start False and are never set back inside the loop.
        For Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj

            colPensionFunds = New clsPensionFunds
            blnSuccess = gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objEmployeePensionFund.FKPensionFund), colPensionFunds)
            ' Only the first row returned for the fund key is read.
            objPensionFund = colPensionFunds.Item(1)

            If objPensionFund.SCONCOMP <> "" Then blnSCONpresent = True
            If objPensionFund.SCONCOSR <> "" Then blnOrSCONpresent = True

        Next

            If gobjGlobalData.CurrentCompany.ECON <> "" Then blnECONpresent = True


		'UPGRADE_WARNING: Lower bound of collection lblNIMessage has changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_copywrit/online/vbup1026.htm'
		For lngIndex = 0 To lblNIMessage.UBound
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage(lngIndex).Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Visible = False
		Next 
		
		' lngIndex was the counter of the hide loop above. It restarts at 0 here as the next free
		' label slot, and each message shown moves it on by one.
		lngIndex = 0
		
		' A letter found in more than one list gets a message from each. For example, "L" with no
		' ECON and no SCON fills slots 0, 1 and 2 and leaves lngIndex at 3, so the later messages
		' that check lngIndex are skipped.
		If InStr(1, "BCcEJLGS", vstrNICodeLetter) > 0 Then
			
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Text = "A valid certificate must be held"
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Visible = True
			lngIndex = lngIndex + 1
			
		End If
		
		If InStr(1, "DEFLGS", vstrNICodeLetter) > 0 And Not blnECONpresent Then
			
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Text = "ECON missing in Company"
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Visible = True
			lngIndex = lngIndex + 1
			
			'Message No 2
			' Either DEFLGS
		End If
		
		If InStr(1, "FGLS", vstrNICodeLetter) > 0 And Not blnSCONpresent Then
			
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Text = "SCON missing in Pension Funds"
			'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			lblNIMessage(lngIndex).Visible = True
			lngIndex = lngIndex + 1
			
			'Message No 3
		End If
		
		If InStr(1, "c", vstrNICodeLetter) > 0 And Not blnOrSCONpresent Then
			
			' Slots above index 2 are never written.
			If Not lngIndex > 2 Then
				
				'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				lblNIMessage(lngIndex).Text = "SCON missing in Pension Funds"
				'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				lblNIMessage(lngIndex).Visible = True
				lngIndex = lngIndex + 1
				
			End If
			
			'Message No 5
		End If
		
		' The age check runs only when CurTaxCode is non-empty and is not "C", "T" or "CT". InStr
		' returns 1 for an empty tax code, so an empty code skips the check as well.
		If InStr(1, "CT", gobjGlobalData.CurrentEmployee.CurTaxCode) = 0 Then
			
			
			
			' The age tests subtract OLE dates, so they compare elapsed days: 65 * 365 = 23725
			' days and 60 * 365 = 21900 days. Leap days are not counted, so each limit is reached
			' about 15 or 16 days before the matching birthday. Both tests look at optGender(0).
			' The second one runs only when the first does not apply and lngIndex is below 2.
			' Neither moves lngIndex on. CDate raises if the date-of-birth text is not a date.
			If mecDOB.Text <> DateEmpty() And vstrNICodeLetter = "C" Then
				'Check for combination C, H
				
				'UPGRADE_WARNING: Couldn't resolve default property of object optGender().Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If optGender(0).Checked = True And System.DateTime.FromOADate(Now.ToOADate - CDate(mecDOB.Text).ToOADate) > System.DateTime.FromOADate(65 * 365) And lngIndex <= 2 Then
					'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					lblNIMessage(lngIndex).Text = "A valid certificate must be held"
					'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					lblNIMessage(lngIndex).Visible = True
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object optGender().Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					If optGender(0).Checked = True And System.DateTime.FromOADate(Now.ToOADate - CDate(mecDOB.Text).ToOADate) > System.DateTime.FromOADate(60 * 365) And lngIndex < 2 Then
						'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblNIMessage(lngIndex).Text = "A valid certificate must be held"
						'UPGRADE_WARNING: Couldn't resolve default property of object lblNIMessage().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblNIMessage(lngIndex).Visible = True
					End If
				End If
				
			End If
			
		End If
		
		DisplayNIMessage = True
		
CleanUp: 
		'UPGRADE_NOTE: Object objPensionFund may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objPensionFund = Nothing
		'UPGRADE_NOTE: Object colPensionFunds may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		colPensionFunds = Nothing
		Exit Function
		
ErrLabel: 
		
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Source = "frmEmployeeChanges.DisplayNIMessage"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Source. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Err.Description. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
End Class
