' Holds two frmMain routines: ValidateAll, which decides whether a payroll run may go ahead, and
' PopulateForm, which fills the main form's controls from global settings. ValidateAll first
' checks the licence, trial and employee rules, showing a message for each one that fails. It then
' checks the individual controls, but only if every earlier check passed. PopulateForm resets the
' date fields, selects the MDI combos, builds the search lists and then loads the
' company-dependent views. Both methods re-raise any error with the method name set as its source.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX.TALMEVIKEnumerations
Partial Friend Class frmMain
	
	Inherits System.Windows.Forms.Form
	
	
	'********************************************************************************
	'*
	'* Purpose:   Validates the controls.
	'*
	'* Created:   5 July 2006
	'*
	'********************************************************************************
	Private Function ValidateAll() As Boolean
		
		On Error GoTo ErrLabel
		'Use this syntax to call code from BL : gobjBL.???
		'Use this syntax to call code from the local class - clsMain in this case : clsMain.???
		
		
		Dim mstrWarningMessage As String = ""
		
		Dim mintPINGroup4 As Integer
		
		Dim mobjPayStatusses As VELRERIX.clsLUPayrollStatuss
		Dim mblnDDI As Boolean
		
		Dim mdtPayDate As Date
		Dim mintDaysDiff As Integer
		
		Dim mintCheckPayDate As Integer
		Dim mintCheckLicenseDate As Integer
		
		'First check that there is a valid license date of use
		mdtPayDate = Today()
		ValidateAll = True
		
		' Today is the pay date here. Because the comparison is >=, the licence already counts as
		' expired on its expiry day: an expiry date equal to today blocks the run and exits at
		' once.
		If gobjGlobalData.DemoMode = False And LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) <> 8 Then
			mintCheckPayDate = CDate2Julian(mdtPayDate)
			mintCheckLicenseDate = CDate2Julian(gobjGlobalData.RegistrationDetails.LicenseExpiryDate)
				
			If mintCheckPayDate >= mintCheckLicenseDate Then
				LicenseExpiredMessage()
				ValidateAll = False
				Exit Function
			End If
		End If
		
		
		
		mobjPayStatusses = New VELRERIX.clsLUPayrollStatuss
		
		' The current employee's payroll status is looked up. Only a "Deceased" status sets
		' mblnDDI, which skips the NI age warning below and copies the global payslip message onto
		' mObjPay.
		If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", gobjGlobalData.CurrentEmployee.FKLUPayrollStatus, mobjPayStatusses) Then
			If mobjPayStatusses.Item(1).PayrollStatus = "Deceased" Then
				mblnDDI = True
				mObjPay.PayslipMessage = gobjGlobalData.PayslipMessage
			End If
		End If
		
		If Not mblnDDI Then
			If (InStr(1, gobjGlobalData.CurrentEmployee.CurTaxCode, "CT") = 0) And (gobjGlobalData.CurrentEmployee.CurTaxCode <> "LTD") And (gobjGlobalData.CurrentEmployee.DOB <> #1/1/1800#) And (Not gobjGlobalData.CurrentEmployee.CasualWorker) And (gobjGlobalData.CurrentCompany.SchemeType <> "2") Then
				' The sixteenth birthday is DOB plus 16 calendar years. This reads mecPayslipDate
				' before ValidateControl checks it at the end, so a non-date raises an error here. The
				' warning does not fail validation.
				If cboNICCode.Text = "X" And DateAdd(DateInterval.Year, 16, gobjGlobalData.CurrentEmployee.DOB) <= CDate(mecPayslipDate.Text) And Not IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, CDate(mecPayslipDate.Text)) Then
					DisplayWarningMessage("This employee is now 16 and should be paying National Insurance")
					ValidateAll = True
				End If
			End If
		End If
		
		If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = CStr(8666) Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = CStr(8966) Then
			' OADate values count days as a Double; Today has no time part, so the difference is
			' whole days. An end date ten days ahead gives 10, and the end date itself gives 0,
			' which already counts as expired.
			mintDaysDiff = (CDate(gobjGlobalData.CurrentConfiguration.DemoEndDate).ToOADate) - (mdtPayDate.ToOADate)
			If mintDaysDiff <= 0 Then
				If gobjGlobalData.CurrentVariant.VariantType = 1 Then
					DisplayInformationMessage("Your trial period has expired." & vbCrLf & vbCrLf & "Please contact Northwind Traders limited on 0100 000 0001 to purchase a full license.")
				ElseIf gobjGlobalData.CurrentVariant.VariantType = 2 Then 
					DisplayInformationMessage("Your trial period has expired." & vbCrLf & vbCrLf & "Please contact Contoso Partners limited on 0100 000 0002 to purchase a full license.")
				Else
					DisplayInformationMessage("Your trial period has expired." & vbCrLf & vbCrLf & "Please contact TALMEVIK Sales on 0100 000 0000 to purchase a full license.")
				End If
				cmdCancel.Enabled = True
				' The method does not exit here, so the later checks still run and may show their
				' own messages. The gates at the end then skip the seat and control checks.
				ValidateAll = False
			End If
		End If
		
		'*** Manage the Demo Period
		'Test : 1.  If DemoMode is on
		If gobjGlobalData.DemoMode Then
			'Test : 2a. Demo period has expired
			If CDate2Julian(gobjGlobalData.CurrentConfiguration.DemoEndDate) < CDate2Julian(mdtPayDate) Or gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901# Then
				mstrWarningMessage = "Your trial period has now ended. " & vbCrLf & vbCrLf & _
																	"In order to continue to use this software you " & vbCrLf & _
																	"will need to purchase and enter a registration PIN." & vbCrLf & vbCrLf & _
																	"Please call Talmevik Sales on 0100 000 0000" & vbCrLf & _
																	"to purchase a registration PIN."
						
				' The 1/1/1901 marker is saved to the configuration, so later runs fail at once on
				' the marker test whatever date was stored before.
				gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#
						
				gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
						
				DisplayInformationMessage(mstrWarningMessage)
						
				cmdCancel.Enabled = True
						
				ValidateAll = False
			End If
		End If
		
		' A PIN group starting with 7 is rewritten with a leading 8 and its last three characters
		' kept, so 7599 becomes 8599 and then matches the seat-check exemptions below.
		If LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 7 Then
			mintPINGroup4 = CInt("8" & RightString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3))
		Else
			mintPINGroup4 = gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
		End If
		
		
		' A DOB of 1/1/1800 is treated as having no date of birth. The enrolment warning fails
		' validation only when every listed condition holds, including a pay date after the
		' company's duty start.
		If gobjGlobalData.CurrentEmployee.DOB = #1/1/1800# And gobjGlobalData.CurrentEmployee.QPayMode And gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# And gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers And Not gobjGlobalData.CurrentEmployee.Subcontractor And Not gobjGlobalData.CurrentEmployee.ExludedFromAE And mObjPay.PayDate > gobjGlobalData.CurrentCompany.DutyStart And Not gobjGlobalData.CurrentEmployee.Subcontractor Then
			DisplayWarningMessage("A date of birth is required for this employee so that Talmevik can perform the automatic enrolment assessment.")
			ValidateAll = False
		End If
		
		' The employee-count limit is checked only when validation still passes, the PIN value is
		' not in the exempt list, and demo mode is off. Going one employee over the maximum gives
		' -1 and fails.
		If ValidateAll Then
			Select Case mintPINGroup4
				Case 8599, 8699, 8999, 8694, 8696, 8699, 8999, 8599
				Case Else
					If gobjGlobalData.DemoMode = True Then
					Else
						If (gobjGlobalData.MaxEmployees - gobjGlobalData.EmployeeCount) < 0 Then
							DisplayWarningMessage("The current license is insufficient for the number of employees. You must upgrade your license")
							ValidateAll = False
						End If
					End If
			End Select
		End If
		
		If ValidateAll Then
			' Each control check runs only if the one before it passed, so the first failure stops
			' the chain. CheckDirectorStartDate runs only after its date field has been validated.
			ValidateAll = False
			
			If ValidateControl("txtTaxCode") Then
				If ValidateControl("mecPayslipDate") Then
					If ValidateControl("mecDirectorStartDate") Then
						If CheckDirectorStartDate() Then
							If ValidateControl("txtPayatWM") Then
								If ValidateControl("txtTaxatWM") Then
									If ValidateControl("txtPayWeeks") Then
										ValidateAll = True
									End If
								End If
							End If
						End If
					End If
				End If
			End If
		End If
		
Normal_Exit: 
		Exit Function
ErrLabel: 
		With Err
			' Errors raised under the project's own source name are renamed to this method before
			' being re-raised, so the caller sees where the failure happened.
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ValidateAll"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Sub PopulateForm()
		
		On Error GoTo ErrLabel
		With mecPayslipDate
			' The mask is cleared before the text is emptied and then reapplied, so the field
			' starts blank under the current date mask.
			.Mask = ""
			.Text = ""
			.Mask = DateMask()
		End With
		With mecDirectorStartDate
			.Mask = ""
			.Text = ""
			.Mask = DateMask()
		End With
		
		With frmMDI
			' The MDI combos are matched by item data rather than by position. With no current
			' company, the first NI and calculation entries are used.
			.cboTaxYear.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboTaxYear, gobjGlobalData.PKLUTaxYear)
			.cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboPayFrequency, gobjGlobalData.PayFrequency)
			If gobjGlobalData.CurrentCompany Is Nothing Then
				.cboNICalc.SelectedIndex = 0
				.cboCalcType.SelectedIndex = 0
			Else
				.cboNICalc.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboNICalc, gobjGlobalData.CurrentCompany.NICMethod)
				.cboCalcType.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboCalcType, gobjGlobalData.CurrentCompany.CalculationType)
			End If
		End With
		
		With cboSearchField
			.Items.Add("Surname")
			.Items.Add("Forenames")
			.Items.Add("Tax Code")
			.Items.Add("Post Code")
			.Items.Add("NI Code")
			.Items.Add("Staff No")
			.Items.Add("Payroll ID")
			' The first seven fields take indices 0 to 6. Index 7 is Client Code, or Company Ref.
			' for bureau or specialist users, and it is absent otherwise.
			If gobjGlobalData.CompanyClientCode Then
				.Items.Add("Client Code")
			Else
				If (gobjGlobalData.Bureau) Or (gobjGlobalData.Specialist) Then
					.Items.Add("Company Ref.")
					.Items.Add("Company Name")
				End If
			End If
			' A saved search field that is out of range falls back to 0. For example, a saved 7
			' with only seven items gives 7 >= 7, so Surname is selected.
			If gobjGlobalData.CurrentUser.SearchField >= cboSearchField.Items.Count Then
				.SelectedIndex = 0
			Else
				.SelectedIndex = gobjGlobalData.CurrentUser.SearchField
			End If
		End With
		
		With cboSearchComparison
			.Items.Add("Starts with")
			.Items.Add("Equals")
			.Items.Add("Contains")
			.Items.Add("Ends with")
			' The search text is prefilled with the company's client number only for non-bureau
			' use, or when client codes are on, and only if a company exists.
			If (Not gobjGlobalData.CompanyClientCode) And (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) Then
			ElseIf gobjGlobalData.CurrentCompany Is Nothing Then 
			Else
				txtSearchString.Text = gobjGlobalData.CurrentCompany.ClientNumber
			End If
			.SelectedIndex = gobjGlobalData.CurrentUser.ComparisonField
		End With
		
		If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee = True Then
			' Index 7 is chosen only when an eighth field exists, and comparison index 3 selects
			' "Ends with".
			If cboSearchField.Items.Count > 7 Then cboSearchField.SelectedIndex = 7
			cboSearchComparison.SelectedIndex = 3
		End If
		
		PopulateCompanytxt()
		
		PopulateLookupNICode()
		' SetCostings reads CurrentCompany, so this branch relies on a selected company entry
		' having a current company behind it.
		If cboCompany.SelectedIndex >= 0 Then
			PopulateTreeView(cboCompany.Text)
			SetCostings(gobjGlobalData.CurrentCompany.PKCompany)
		Else
			PopulateRecordsRemaining()
		End If
		
		OptPayslip.Checked = True
		
Normal_Exit: 
		Exit Sub
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.PopulateForm"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
End Class
