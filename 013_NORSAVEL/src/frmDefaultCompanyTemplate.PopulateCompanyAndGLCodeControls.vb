' Loads a default company template object into the form's controls, rebuilds the general-ledger
' code segment list from it, and handles save and close requests. PopulateCompanyControls copies
' each template property into its combo, check box, option or text control. It also rebuilds the
' four pay-calendar collections held in form fields, and calls PopulateGLCodeControls partway
' through. ModificationSave inserts or updates according to ModificationMode and reloads the form
' on success. ModificationActions clears Dirty only when that save reports success. Each routine
' that has an error handler sets the source of a NORSAVEL error to its own method name and
' re-raises the error.
Imports System.Data.SqlClient
Imports VELRERIX.clsUtilities
Imports System.Windows.Forms.ListBox
Imports ADODB

Partial Friend Class frmDefaultCompanyTemplate
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns True once every control is filled. It never returns False, because any failure is
	''' re-raised to the caller. Values outside the cases tested below leave the matching options as
	''' they were, so a form that is reused can keep earlier selections.
	''' </summary>
	Private Function PopulateCompanyControls(ByVal vobjDefaultCompany As VELRERIX.clsDefaultCompany) As Boolean

	'TALMEVIK-70 - Controls for existing Default Company Template records will not be populated correctly
On Error GoTo PopulateCompanyControls_Error

		Dim lobjPayMonths As VELRERIX.clsCompanyMonth
		Dim lobjPayFourWeek As VELRERIX.clsCompanyFourWeek
		Dim lobjPayTwoWeek As VELRERIX.clsCompanyTwoWeek
		Dim lobjPayWeek As VELRERIX.clsCompanyWeek
		With vobjDefaultCompany
			' A zero tax district key means none is set, so the first list entry is chosen. Any
			' other key is mapped to a list position through the item data held against each
			' entry.
			If .FKTaxDistrict = 0 Then
				cboTaxDistrict2.SelectedIndex = 0
			Else
				cboTaxDistrict2.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict2, .FKTaxDistrict)
			End If

			' A non-empty office name is written as free text, so it shows even when it is not one
			' of the list entries.
			If Len(.AccountOffice) > 0 Then
				cboAccountsOffice.Text = .AccountOffice
			Else
				cboAccountsOffice.SelectedIndex = 0
			End If

			' Both 0 and 1 map to monthly payment. A value above 3 or below 0 selects none of the
			' three options here.
			If .HMRCPayment = 2 Then
				optQuarterly.Checked = True
			ElseIf .HMRCPayment = 1 Or .HMRCPayment = 0 Then
				optMonthly.Checked = True
			ElseIf .HMRCPayment = 3 Then
				optAnnual.Checked = True
			End If
			
			' The annual tax month is assigned as text rather than by index, so it relies on the
			' combo matching the stored value.
			cboPaidTaxMonth.Text = .AnnualTaxMonth
			
			cboBACSFileFormat.SelectedIndex = GetListIndexFromItemDataCbo(cboBACSFileFormat, .FKLUBACSFileFormat)
			If .ShowBACSHeader = True Then
				chkShowBACSHeader.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowBACSHeader.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .CHAPSAdviceIndicator = True Then
				chkChapsAdvice.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkChapsAdvice.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .BACSListDates = True Then
				chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			' The NI method is stored as text but used directly as a list index. It must therefore
			' trim to a number inside the list's range, or the error handler re-raises the
			' failure.
			cboNIMethod.SelectedIndex = CInt(Trim(.NICMethod))

			If .SERelief = True Then
				chkSmallEmployer.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkSmallEmployer.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .DEOFormat = False Then
				radCSV.Checked = True
			Else
				radXML.Checked = True
			End If

			'TALMEVIK-2520
			Select Case .EffectiveDateOption
				' Values 0 to 2 each select one effective-date option. Any other value changes
				' none of them.
				Case 2
					radEffectiveDateStartOfPayPeriod.Checked = True
				Case 1
					radEffectiveDateStartDate.Checked = True
				Case 0
					radEffectiveDateDayBefore.Checked = True
			End Select

			' A scheme type of -1 falls back to the first option. Any other value indexes the
			' option control array directly, so it must lie within that array.
			If .SchemeType = -1 Then 
				optSchemeType(0).Checked = True
			Else
				optSchemeType(.SchemeType).Checked = True
			End If

			If .DisplayForenames = True Then 
				chkDisplayForenames.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkDisplayForenames.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			' A staff number length of -1 means no length is set, and the box is left blank.
			If .StaffNoLength = -1 Then 
				txtStaffNumberLength.Text = ""
			Else
				txtStaffNumberLength.Text = .StaffNoLength
			End If

			' The calculation type is used as a list index without any lookup, so the list order
			' must match the stored values.
			cboCoCalcMeth.SelectedIndex = .CalculationType
			' Foreign keys of zero or less mean unset and select the first entry. Positive keys
			' are found through the item data.
			If .FKLUPaymentMethod > 0 Then
				cboPayMethod.SelectedIndex = GetListIndexFromItemDataCbo(cboPayMethod, .FKLUPaymentMethod)
			Else
				cboPayMethod.SelectedIndex = 0
			End If
			If .FKLUPayFrequency > 0 Then
				cboCoPayFreq.SelectedIndex = GetListIndexFromItemDataCbo(cboCoPayFreq, .FKLUPayFrequency)
			Else
				cboCoPayFreq.SelectedIndex = 0
			End If
			' Rounding is shown to two decimals, for example 0.5 appears as 0.50.
			txtRounding.Text = FormatString(Trim(.Rounding), "0.00")
			' When the NI code key matches no entry, the lookup gives -1, and the first letter in
			' the list is used instead.
			cboNICodeLetter.SelectedIndex = GetListIndexFromItemDataCbo(cboNICodeLetter, .FKLUNICode)
			If cboNICodeLetter.SelectedIndex = -1 Then
				cboNICodeLetter.SelectedIndex = 0
			End If
			' Standard hours are shown with two decimals and the hourly rate with four. For
			' example, 37.5 shows as 37.50 and 9 shows as 9.0000.
			txtStandardHours.Text = Microsoft.VisualBasic.Format(CDbl(.StdHours), "################0.00")
			txtRatePerHour.Text = Microsoft.VisualBasic.Format(CDbl(.PayRate), "###################0.0000")

			If .IrregularPayment = True Then
				chkIrregularPayments.Checked = True
			Else
				chkIrregularPayments.Checked = False
			End If
			
			' Letters A to E each select one hours band. Any other letter leaves all five bands
			' unchanged.
			If .NormalHoursWorked = "A" Then
				Rad16.Checked = True
			Else
				If .NormalHoursWorked = "B" Then
					rad16to23.Checked = True
				Else
					If .NormalHoursWorked = "C" Then
						rad24to29.Checked = True
					Else
						If .NormalHoursWorked = "D" Then
							rad30More.Checked = True
						Else
							If .NormalHoursWorked = "E" Then
								radOther.Checked = True
							End If
						End If
					End If
				End If
			End If
			
			If .HolidayHours = True Then
				chkHolidayHours.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkHolidayHours.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			
			txtHolidayAllowance.Text = CStr(CDbl(.HolsAllowance))
			
			If .PayifNoHours = True Then
				chkPayEmpNoHours.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPayEmpNoHours.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			
			If .ExcludeOnHold = True Then
				chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			
			If .Salaried = True Then
				chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			
			' Values 0 to 2 select one basic pay adjustment option. Other values change nothing.
			Select Case .BasicPayAdjustment						
				Case 0
					optBasicPayAdjustmentStat.Checked = True
				Case 1
					optBasicPayAdjustmentNoPay.Checked = True
				Case 2
					optBasicPayAdjustmentPayAsEntered.Checked = True
			End Select

			' Each pay frequency gets a fresh collection that replaces the form's earlier one.
			' Each holds a single first period, with -1 keys so it is not tied to any stored
			' company or period row.
			mcolCompanyWeeks = New VELRERIX.clsCompanyWeeks
			lobjPayWeek = mcolCompanyWeeks.Add("")
			With lobjPayWeek
				.PKCompanyWeek = -1
				.FKCompany = -1
				.WeekNumber = 1
				.PayDate = vobjDefaultCompany.FirstWeeklyPayslipDate
				' Both the start date and the end date of the first period take the template's
				' period end date. The template holds only an end date and a payslip date for each
				' frequency.
				.WeekStartDate = vobjDefaultCompany.FirstWeeklyPayPeriodEndDate
				.WeekEndDate = vobjDefaultCompany.FirstWeeklyPayPeriodEndDate
			End With
			mecWeekPayslipDate.Text = FormatString(.FirstWeeklyPayslipDate, DateFormat)
			mecWeekPayPeriodEnd.Text = FormatString(.FirstWeeklyPayPeriodEndDate, DateFormat)
			
			mcolCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
			lobjPayTwoWeek = mcolCompanyTwoWeeks.Add("")
			With lobjPayTwoWeek
				.PKCompanyTwoWeek = -1
				.FKCompany = -1
				.WeekNumber = 1
				.PayDate = vobjDefaultCompany.FirstTwoWeeklyPayslipDate
				.WeekStartDate = vobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate
				.WeekEndDate = vobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate
			End With
			mecTwoWeekPayslipDate.Text = FormatString(.FirstTwoWeeklyPayslipDate, DateFormat)
			mecTwoWeekPayPeriodEnd.Text = FormatString(.FirstTwoWeeklyPayPeriodEndDate, DateFormat)
			
			mcolCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
			lobjPayFourWeek = mcolCompanyFourWeeks.Add("")
			With lobjPayFourWeek
				.PKCompanyFourWeek = -1
				.FKCompany = -1
				.WeekNumber = 1
				.PayDate = vobjDefaultCompany.FirstFourWeeklyPayslipDate
				.WeekStartDate = vobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate
				.WeekEndDate = vobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate
			End With
			mecFourWeekPayslipDate.Text = FormatString(.FirstFourWeeklyPayslipDate, DateFormat)
			mecFourWeekPayPeriodEnd.Text = FormatString(.FirstFourWeeklyPayPeriodEndDate, DateFormat)
			
			mcolCompanyMonths = New VELRERIX.clsCompanyMonths
			lobjPayMonths = mcolCompanyMonths.Add("")
			With lobjPayMonths
				.PKCompanyMonth = -1
				.FKCompany = -1
				.MonthNumber = 1
				.PayDate = vobjDefaultCompany.FirstMonthlyPayslipDate
				.MonthStartDate = vobjDefaultCompany.FirstMonthlyPayPeriodEndDate
				.MonthEndDate = vobjDefaultCompany.FirstMonthlyPayPeriodEndDate
			End With
			mecMonthPayslipDate.Text = FormatString(.FirstMonthlyPayslipDate, DateFormat)
			mecMonthPayPeriodEnd.Text = FormatString(.FirstMonthlyPayPeriodEndDate, DateFormat)
			
			' Runs only after all four calendar collections have been rebuilt from this template.
			PopulateCurrentMonthDetails()
			
			' All three monthly payslip date options are set explicitly, so exactly one is checked
			' for each of the three known settings.
			If .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfMonth Then
				optMonthRepeatedType(0).Checked = True
				optMonthRepeatedType(1).Checked = False
				radLastDayOfMonth.Checked = False
			Else
				If .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth Then
					radLastDayOfMonth.Checked = True
					optMonthRepeatedType(0).Checked = False
					optMonthRepeatedType(1).Checked = False
				Else
					If .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth Then
						optMonthRepeatedType(0).Checked = False
						optMonthRepeatedType(1).Checked = True
						radLastDayOfMonth.Checked = False
					End If
				End If
			End If

			If .SinglePayslipPerPage = True Then
				chkSinglePayslip.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkSinglePayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ForenamesOnPayslip = True Then
				chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ShowPayMethod = True Then
				chkShowPayMethod.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowPayMethod.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .PrintZeroNetPay = True Then
				chkPrintZeroNetPay.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPrintZeroNetPay.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .PrintSecurityPayslipBoxes = True Then
				chkPayslipBoxes.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPayslipBoxes.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .WindowedOHPZ1 = True Then
				chkWindowedOHPZ1.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkWindowedOHPZ1.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .PrintSalutation = True Then
				chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .SuppressTitles = True Then
				chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ShowHolidayPay = True Then
				chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ShowHolidayCredits = True Then
				chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ShowERNI = True Then
				chkShowERNI.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowERNI.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ShowEmployersPension = True Then
				chkShowEmployersPension.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowEmployersPension.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .EmailPayslipToEmp = True Then
				chkEmailPayslip.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkEmailPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			
			' Email subjects and bodies are kept in form fields rather than controls, for use
			' elsewhere in the form.
			mstrEmailBody = .EmailMessage
			mstrEmailSubject = .EmailSubject
			mstrEmailCompanyBody = .CompanyEmailMessage
			mstrEmailCompanySubject = .CompanyEmailSubject
			If .PageThrowSections = True Then
				chkPageThrowBetweenSections.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPageThrowBetweenSections.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .SupressSupercededP11 = True Then
				chkSuppressSupercededP11.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkSuppressSupercededP11.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .SuppressTitleShading = True Then
				chkSuppressTitleShading.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkSuppressTitleShading.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ShowEeCostIRRem = True Then
				chkERCostIRRem.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkERCostIRRem.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .YTDIRRem = True Then
				chkYTDIRRem.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkYTDIRRem.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .ThreePartP45Stat = True Then
				chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			' When no payslip report matches the stored key, the first payslip type is chosen.
			cboPayslipType.SelectedIndex = GetListIndexFromItemDataCbo(cboPayslipType, .FKPayslipReport)
			If cboPayslipType.SelectedIndex = -1 Then
				cboPayslipType.SelectedIndex = 0
			End If
		
			If .ShowAddressOnPayrollLabels = True Then
				chkShowAddressOnPayrollLabels.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkShowAddressOnPayrollLabels.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .CalcAuditNINetRebate = True Then
				chkCalcAudit.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkCalcAudit.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If .PayDirect = True Then
				chkPayDirect.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPayDirect.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			
			If .OnePageCalcAuditReport = True Then
				chkOnePageCalcAuditReport.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkOnePageCalcAuditReport.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			
			' The GL code controls are filled from the same template before the postponement
			' values below.
			PopulateGLCodeControls(vobjDefaultCompany)

			txtQuarterlyTaxTextNotPayDirect.Text = .QuarterlyRptTextNotPD
			txtQuarterlyTaxText.Text = .QuarterlyRptTextPayDirect
			' Weekly and monthly postponements are used directly as list indexes.
			cboWeeks.SelectedIndex = CInt(.WeeklyPostponement)
			
			'SICR372
			If .TwoWeeklyPostponement = 0 Then
				' Two-weekly postponement is stored in weeks, and each list entry covers two
				' weeks. For example, 4 weeks gives index 2. CInt rounds halves to even, so 3
				' weeks gives index 2.
				cboTwoWeeks.SelectedIndex = 0
			Else
				cboTwoWeeks.SelectedIndex = CInt(.TwoWeeklyPostponement / 2)
			End If
			
			'SICR372
			If .FourWeeklyPostponement = 0 Then
				cboFourWeeks.SelectedIndex = 0
			Else
				' Four-weekly postponement is divided by 4 for the same reason. For example, 8
				' weeks gives index 2.
				cboFourWeeks.SelectedIndex = CInt(.FourWeeklyPostponement / 4)
			End If
			cboMonthly.SelectedIndex = CInt(.MonthlyPostponement)

		End With
			
		' Returning True is the only success path, and the error label below is reached only
		' through On Error.
		PopulateCompanyControls = True
		Exit Function

PopulateCompanyControls_Error: 
			
		With Err
			' The source comparison ignores case. Errors from other sources keep their own source
			' text when re-raised.
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateCompanyControls"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		 
	End Function
	
	''' <summary>
	''' Returns True on success, and failures are re-raised. mcolGLCodeCategories must hold at least
	''' as many categories as the segments used, read by 1-based index, where 1 is company and 5 is
	''' event.
	''' </summary>
	Private Function PopulateGLCodeControls(ByVal vobjCompany As VELRERIX.clsDefaultCompany) As Boolean
On Error GoTo PopulateGLCodeControls_Error

		Dim intI As Integer

		' The category list is cleared and refilled in collection order each time, so repeated
		' calls do not duplicate entries.
		With lstGLCategory
			.Items.Clear()
			
			For intI = 1 To mcolGLCodeCategories.Count
				.Items.Add(mcolGLCodeCategories.Item(intI))
			Next 
		End With
		
		' Each used segment is kept as a string made of its position, its category name, a tab and
		' its length. For example, position 2, a category named Division and length 4 give
		' 2Division, a tab, then 4.
		Dim colGLCodesInUse As New Collection
		Dim blnCompanyGLCode As Boolean = False
		Dim intJ As Integer = 0
		With colGLCodesInUse
			
			' A segment counts as used only when its length is above zero. Segments with zero
			' length are left out of the list entirely.
			If vobjCompany.GLCodeCompanyLength > 0 Then
				blnCompanyGLCode = True
				' The company segment is checked first, so it can always be appended without an
				' ordering step.
				.Add(vobjCompany.GLCodeCompanyPosition & mcolGLCodeCategories.Item(1) & vbTab & vobjCompany.GLCodeCompanyLength)
			End If
				
			If vobjCompany.GLCodeDivisionLength > 0 Then
				' The first used segment is simply appended. Later segments go to
				' AddToCollectionInOrder with their position as the ordering value.
				If colGLCodesInUse.Count = 0 Then
					.Add(vobjCompany.GLCodeDivisionPosition & mcolGLCodeCategories.Item(2) & vbTab & vobjCompany.GLCodeDivisionLength)
				Else
					AddToCollectionInOrder(colGLCodesInUse, CStr(vobjCompany.GLCodeDivisionPosition & mcolGLCodeCategories.Item(2) & vbTab & vobjCompany.GLCodeDivisionLength), vobjCompany.GLCodeDivisionPosition)
				End If
			End If
				
			If vobjCompany.GLCodeDepartmentLength > 0 Then
				If colGLCodesInUse.Count = 0 Then
					.Add(vobjCompany.GLCodeDepartmentPosition & mcolGLCodeCategories.Item(3) & vbTab & vobjCompany.GLCodeDepartmentLength)
				Else
					AddToCollectionInOrder(colGLCodesInUse, CStr(vobjCompany.GLCodeDepartmentPosition & mcolGLCodeCategories.Item(3) & vbTab & vobjCompany.GLCodeDepartmentLength), vobjCompany.GLCodeDepartmentPosition)
				End If
			End If
				
			If vobjCompany.GLCodeLocationLength > 0 Then
				If colGLCodesInUse.Count = 0 Then
					.Add(vobjCompany.GLCodeLocationPosition & mcolGLCodeCategories.Item(4) & vbTab & vobjCompany.GLCodeLocationLength)
				Else
					AddToCollectionInOrder(colGLCodesInUse, CStr(vobjCompany.GLCodeLocationPosition & mcolGLCodeCategories.Item(4) & vbTab & vobjCompany.GLCodeLocationLength), vobjCompany.GLCodeLocationPosition)
				End If
			End If
				
			If vobjCompany.GLCodeEventLength > 0 Then
				If colGLCodesInUse.Count = 0 Then
					.Add(vobjCompany.GLCodeEventPosition & mcolGLCodeCategories.Item(5) & vbTab & vobjCompany.GLCodeEventLength)
				Else
					AddToCollectionInOrder(colGLCodesInUse, CStr(vobjCompany.GLCodeEventPosition & mcolGLCodeCategories.Item(5) & vbTab & vobjCompany.GLCodeEventLength), vobjCompany.GLCodeEventPosition)
				End If
			End If
				
		End With
				
		' The company GL code box and its label are enabled only when the template uses a company
		' segment.
		If blnCompanyGLCode = True Then
			lblGLCodeForCompany.Enabled = True
			txtCompanyGLCode.Enabled = True
		Else
			lblGLCodeForCompany.Enabled = False
			txtCompanyGLCode.Enabled = False
		End If
		
		'NOW POPULATE THE GL CODE LIST
		With lstGLCodeFormat
			.Items.Clear()
			
			For intJ = 1 To colGLCodesInUse.Count
				' Mid from the second character drops the first character of each stored string.
				' For a single-digit position, that character is the position prefix, so the list
				' shows the category name, a tab and the length.
				.Items.Add(Mid(CStr(colGLCodesInUse.Item(intJ)), 2))
			Next 
			
			' The first segment is selected only when at least one exists, because an empty list
			' cannot take index 0.
			If .Items.Count > 0 Then .SelectedIndex = 0
			
		End With
		
		txtCompanyGLCode.Text = vobjCompany.CompanyGLCode
		' The category box is always shown in display style.
		ShowControlColourControl(txtCategory, qgControlTypeEnum.qgControlTypedisplay)
		colGLCodesInUse = Nothing
		PopulateGLCodeControls = True
		Exit Function

PopulateGLCodeControls_Error: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateGLCodeControls"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	''' <summary>
	''' Only the close and save actions are handled, and any other action does nothing. After a
	''' save, Dirty is cleared only when ModificationSave returns True.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
On Error GoTo ModificationActions_Error		
		
		Select Case vlngAction
			Case qgModificationActionEnum.mnActionClose
				Close()
			Case qgModificationActionEnum.mnActionSave
				If ModificationSave() = True Then
					Dirty = False
				End If
		End Select
ModificationActions_Exit: 
		Exit Sub
ModificationActions_Error: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.ModificationActions"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub

	''' <summary>
	''' Returns True for success, or when the mode is neither add nor edit, in which case nothing is
	''' saved. It returns False only when InsertData or UpdateData fails.
	''' </summary>
	Public Function ModificationSave() As Object
		Dim blnSuccess As Boolean = True
		Dim blnIsOk As Boolean
		Select Case ModificationMode
			Case qgModificationModeEnum.mnModeAdd
				blnIsOk = InsertData()
				If blnIsOk = True Then
					' Populated is False while PopulateForm reloads the saved record, and it is
					' set back to True afterwards. If the save fails, the form is left as the user
					' edited it.
					Populated = False
					PopulateForm()
					Populated = True
				Else
					blnSuccess = False
				End If
			Case qgModificationModeEnum.mnModeEdit
				blnIsOk = UpdateData()
				If blnIsOk = True Then
					Populated = False
					PopulateForm()
					Populated = True
				Else
					blnSuccess = False
				End If
		End Select
		
		ModificationSave = blnSuccess
	
	End Function
	
End Class
