' Handles the entry fields for statutory pay, student loan and holiday on the pay additions and
' deductions form, works out the SSP paid figure, and fills, clears and validates the pension fund
' controls. Keystroke handlers filter characters through modGeneric.ValidDigit. Validating
' handlers reformat text to two decimals. TextChanged handlers set the form's Dirty flags so the
' form knows which parts of the pay record changed. PopulatePensionCbos puts a "(None)" entry
' first in each fund combo it fills; ClearPensionFund relies on that when it resets selections to
' index 0, and the validators test for it by its text.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Any key that ValidDigit maps to 0 is swallowed by marking the event handled. Otherwise the
	''' character ValidDigit returns replaces the typed one.
	''' </summary>
	Private Sub txtSMPAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSMPAmount.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Cancel is read and written back unchanged, so reformatting to two decimals never keeps focus
	''' in the box.
	''' </summary>
	Private Sub txtSMPAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSMPAmount.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		modGeneric.FormatNumber_Renamed(txtSMPAmount, 2)
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtSMPAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPAmount.TextChanged
		' Flags both the form and its pay section as changed, so the pay figures are known to need
		' saving.
		Dirty = True
		DirtyPay = True
	End Sub

	Private Sub txtSLPreCalculated_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSLPreCalculated.Enter
		modGeneric.SelectText(txtSLPreCalculated, 0)
	End Sub

	Private Sub txtSLPreCalculated_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSLPreCalculated.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Uses the same filter as the SMP box but with the first option switched on. Afterwards a
		' full stop is swallowed even if ValidDigit let it through, so no decimal point can be
		' typed here.
		KeyAscii = modGeneric.ValidDigit(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		If eventArgs.KeyChar = "." Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtSLPreCalculated_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSLPreCalculated.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		modGeneric.FormatNumber_Renamed(txtSLPreCalculated, 2)
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtSLPreCalculated_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSLPreCalculated.TextChanged
		Dirty = True
		' A student loan edit marks only the student loan section, besides the form as a whole.
		DirtyStudentLoan = True
	End Sub

	Private Sub txtHolidayTaken_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayTaken.Enter
		modGeneric.SelectText(txtHolidayTaken, 0)
	End Sub

	Private Sub txtHolidayTaken_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayTaken.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim strMessage As String
		KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)

		' Blocks a second decimal point. For example, with "7.5" already in the box, typing "."
		' shows the message and the key is dropped. Any other key still goes through the
		' ValidDigit result below.
		If txtHolidayTaken.Text.IndexOf(".") >= 0 And CStr(eventArgs.KeyChar) = "." Then
			strMessage = "Only one decimal place may be entered."
			modGeneric.DisplayValidationMessage(strMessage)
			eventArgs.Handled = True
		End If

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtHolidayTaken_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayTaken.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Any error jumps to the handler below, which re-raises it after possibly renaming its
		' source.
		On Error GoTo txtHolidayTaken_Validate_Error
		Dim strMessage As String

		' The value is formatted and checked only in QPayMode. The check only warns and never
		' cancels. For example, with 10 days brought forward, an allowance of 20 and 12 entered,
		' 22 exceeds 20 and the message shows, but the figure is kept.
		If gobjGlobalData.CurrentUser.QPayMode Then
			modGeneric.FormatNumber_Renamed(txtHolidayTaken, 2)
			If mObjPay.BFHolsTaken + CDbl(txtHolidayTaken.Text) > mObjPay.HolAllowance Then
				strMessage = "Holiday taken exceeds holiday allowance"
				modGeneric.DisplayValidationMessage(strMessage)
			End If
		End If

		GoTo EventExitSub
txtHolidayTaken_Validate_Error:
		With Err
			' An error whose source is still the project name gets this routine's name, so the
			' caller can see where it came from. Other sources pass through unchanged.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtHolidayTaken_Validate"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub:
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtHolidayTaken_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayTaken.TextChanged
		' Outside QPayMode, editing this box sets no dirty flags and leaves the hours/days caption
		' alone.
		If gobjGlobalData.CurrentUser.QPayMode Then
			Dirty = True
			DirtyAbsence = True
			SetHolidayHoursDaysCaption()
		End If
	End Sub

	'**
	'* Description: CalculateSSP()
	'* Calculate the SSP based on the entry into the Days text box as well as the week
	'**
	Private Function CalculateSSP() As Boolean
		On Error GoTo CalculateSSP_Error

		Dim dblWklySSPRate As Double
		Dim objPayEx As BELDAVO.PAYEX
		Dim PAYEX As BELDAVO.PAYEX

		' With Days ticked, SSP is worked out from a day count and the weekly rate. Otherwise the
		' amount typed in txtSSPValue is used as the paid figure directly.
		If chkDays.CheckState = System.Windows.Forms.CheckState.Checked Then
			objPayEx = New BELDAVO.PAYEX

			' Get the Weekly SSP Rates
			PAYEX = objPayEx
			PAYEX.PIN = "100000PX8003HX01"
			PAYEX.TaxYear = LeftString(gobjGlobalData.TaxYear, 4)
			' PAYErr is preset before the rates call. Any nonzero value left after the call is
			' raised as an error, which the handler below re-raises.
			PAYEX.PAYErr = 32767
			PAYEX.SSPRATES()
			If PAYEX.PAYErr <> 0 Then
				VB.Err.Raise(vbObjectError + 1, "frmPayAdditionDeduction.CalculateSSP", "Error " & PAYEX.PAYErr & " occurred in PAYE1718.DLL")
			End If
			' The weekly rate is rounded to two decimals through the format string and converted
			' back to a Double.
			dblWklySSPRate = FormatString(PAYEX.SSPWklyRate, "##0.00")
			PAYEX = Nothing

			' Or is true when either of the two boxes is empty; only when both are filled does
			' the code fall through to the calculation.
			If (txtSSPValue.Text = "") Or (txtQualifyingDays.Text = "") Then
				' One or both of the text boxes are empty so clear the
				' text in the SSP Paid text box.
				txtSSPPaid.Text = "0.00"
			Else
				' Now we can calculate the SSP paid based on days and the weekly rate.
				If CInt(txtQualifyingDays.Text) > 0 Then
					' Paid equals days times the daily rate. For example, 3 days with 5 qualifying
					' days at a weekly rate of 100.00 gives 3 * (100 / 5) = 60.00. CInt rounds
					' both text values to whole numbers. With zero qualifying days, txtSSPPaid
					' keeps its previous text.
					txtSSPPaid.Text = FormatString(CInt(txtSSPValue.Text) * (dblWklySSPRate / CInt(txtQualifyingDays.Text)), mstr_CURRENCY_FORMAT)
				End If
			End If
		Else
			' Days checkbox is unchecked so calculate SSP based on the value in the SSP Risk amount.
			If txtSSPValue.Text = "" Then
				' An empty amount shows as zero paid. Otherwise the typed amount is reformatted as
				' currency.
				txtSSPPaid.Text = "0.00"
			Else
				txtSSPPaid.Text = FormatString(txtSSPValue.Text, mstr_CURRENCY_FORMAT)
			End If
		End If

		' True is returned only on the success path. Every failure is re-raised instead, so
		' callers never see False.
		CalculateSSP = True
		Exit Function

CalculateSSP_Error:
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.CalculateSSP"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function

	'**
	' Description   : Populates pension fund combo boxes and arrays
	Private Function PopulatePensionCbos() As Boolean

		On Error GoTo PopulatePensionCbos_Error

		Dim blnSuccess As Boolean
		Dim objPensionFund As VELRERIX.clsPensionFund
		Dim objPensionFunds As VELRERIX.clsPensionFunds

		objPensionFunds = New VELRERIX.clsPensionFunds
		' Loads the current company's pension funds into objPensionFunds. The three fund combos
		' below are all filled from this one list.
		blnSuccess = gobjVELRERIX.TorteTecSelectCompanyPensionFunds(gobjGlobalData.CurrentCompany.PKCompany, objPensionFunds)

		'Populate Scheme Type combo
		Call PopulatePensionScheme(modEnums.qgLookupsEnum.qgloScheme, cboSchemeType.Item(modEnums.qgPensionFundType.qgPensionMain), True, False)

		With cboFundName(modEnums.qgPensionFundType.qgPensionMain)
			' "(None)" with key -1 goes first, so index 0 always means no fund. ClearPensionFund
			' selects index 0 to reset the combo.
			.Items.Add(New DataItem(CStr(-1), "(None)"))
			For Each objPensionFund In objPensionFunds.CollectionObj
				.Items.Add(New DataItem(CStr(objPensionFund.PKPensionFund), objPensionFund.PensionFundName))
			Next 'objPensionFund
		End With

		'
		' Add to the Additional combo control collection
		'
		With cboFundName(modEnums.qgPensionFundType.qgPensionAdditional)
			.Items.Add(New DataItem(CStr(-1), "(None)"))
			' The Additional combo gets the same "(None)" entry and the full fund list as the Main
			' combo.
			For Each objPensionFund In objPensionFunds.CollectionObj
				.Items.Add(New DataItem(CStr(objPensionFund.PKPensionFund), objPensionFund.PensionFundName))
			Next 'objPensionFund
		End With

		'
		' Add to the AE Pension combo control
		'
		With cboAEFundName
			.Items.Add(New DataItem(CStr(-1), "(None)"))
			For Each objPensionFund In objPensionFunds.CollectionObj
				' Only funds flagged as the default AE pension are offered in the AE combo, after
				' its own "(None)" entry.
				If objPensionFund.DefaultAEPension = True Then
					.Items.Add(New DataItem(CStr(objPensionFund.PKPensionFund), objPensionFund.PensionFundName))
				End If
			Next 'objPensionFund
		End With

		objPensionFunds = Nothing
		objPensionFund = Nothing
		' The Additional scheme combo is filled after the fund lists, with its two flag arguments
		' the reverse of the Main call.
		Call PopulatePensionScheme(modEnums.qgLookupsEnum.qgloScheme, cboSchemeType.Item(modEnums.qgPensionFundType.qgPensionAdditional), False, True)

		PopulatePensionCbos = True
		Exit Function

PopulatePensionCbos_Error:

		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulatePensionCbos"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With

	End Function

	'**
	' Description   : Clear controls set
	Private Function ClearPensionFund(ByVal vlngPensionFundType As qgPensionFundType)
		Dim lngStart As Integer
		Dim idx As Integer
		Dim blnAEPension As Boolean

		On Error GoTo ClearPensionFund_Error

		Select Case vlngPensionFundType
			' Main starts at the first row and stops after it. Additional and Additional2 start at
			' the Additional row and carry on to the last row of the arrays.
			Case qgPensionFundType.qgPensionMain
				lngStart = modEnums.qgPensionFundType.qgPensionMain
			Case qgPensionFundType.qgPensionAdditional, qgPensionFundType.qgPensionAdditional2
				lngStart = modEnums.qgPensionFundType.qgPensionAdditional
			' AE clears its own set of controls, so lngStart is not used on that path.
			Case qgPensionFundType.qgPensionAE
				blnAEPension = True
		End Select

		If blnAEPension Then
			cboAEFundName.SelectedIndex = 0
			txtAESchemeReference.Text = ""
			' With Option Strict Off, assigning the Double 0.0 to Text stores its string form.
			txtAEEmployeeValue.Text = 0.0#
			txtAEEmployerValue.Text = 0.0#
			chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
			txtEmployeeAVCValue.Text = 0.0#
		Else
			For idx = lngStart To cboFundName.UBound
				cboFundName(idx).SelectedIndex = 0
				txtSchemeReference(idx).Text = ""
				' Guarded because a scheme combo with no items would reject index 0.
				If cboSchemeType(idx).Items.Count > 0 Then cboSchemeType(idx).SelectedIndex = 0
				chkEmployeePercentage(idx).CheckState = System.Windows.Forms.CheckState.Unchecked
				txtEmployeeValue(idx).Text = 0.0#
				chkEmployerPercentage(idx).CheckState = System.Windows.Forms.CheckState.Unchecked
				txtEmployerValue(idx).Text = 0.0#

				' Main and Additional2 clear the shared limits and employer-pays-employee boxes.
				' Clearing Additional leaves them as they are.
				If vlngPensionFundType <> qgPensionFundType.qgPensionAdditional Then
					chkLimits.CheckState = System.Windows.Forms.CheckState.Unchecked
					chkErPaysEe.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If

				' Once the form is populated, the matching pay pension record loses its fund and
				' scheme keys (set to -1). With one record that is item 1, with two it is item 2,
				' and with any other count no record changes. This runs on every loop pass.
				If Me.Populated Then
					If mcolPayPensionFunds.Count = 1 Then
						mcolPayPensionFunds.Item(CShort(1)).FKPensionFund = -1
						mcolPayPensionFunds.Item(CShort(1)).FKLUPensionSchemeType = -1
					ElseIf mcolPayPensionFunds.Count = 2 Then
						mcolPayPensionFunds.Item(CShort(2)).FKPensionFund = -1
						mcolPayPensionFunds.Item(CShort(2)).FKLUPensionSchemeType = -1
					End If
				End If

				' Main clears only its own row and stops. The other types go on to the last row of
				' the control arrays.
				If vlngPensionFundType = qgPensionFundType.qgPensionMain Then
					Exit For
				End If
			Next idx
		End If

		ClearPensionFund = True

		Exit Function

ClearPensionFund_Error:

		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.ClearPensionFund"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With

	End Function

	'**Validate the controls for pension
	Private Function ValidateAEPensionControls() As Boolean
		On Error GoTo MainValidatePensionControls_Error

		Dim strMsg As String

		' Starts as True. It becomes False only after a warning is shown, and a completely blank
		' AE section passes.
		ValidateAEPensionControls = True

		'Checks if all the controls are blank
		If cboAEFundName.Text = "(None)" And txtAESchemeReference.Text = "" _
					And (chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Unchecked) _
					And (chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked) _
					And txtAEEmployeeValue.Text = 0.0# And txtAEEmployerValue.Text = 0.0# Then
			'Exit the function since all the controls are blank
			Exit Function
		Else
			'Check the fund name
			If cboAEFundName.Text = "(None)" Then
				' You must select an AE Pension Fund
				strMsg = "You must select an AE " & "Pension Fund "

				'Display warning message
				Call DisplayWarningMessage(strMsg)
				ValidateAEPensionControls = False
				Exit Function
			End If

			'Check if employer and employee amounts are entered
			If txtAEEmployeeValue.Text = "(None)" And txtAEEmployerValue.Text = "(None)" Then
				'You must enter an amount
				strMsg = "You must enter an Employer " & "or Employee amount"

				'Display warning message
				Call DisplayWarningMessage(strMsg)
				ValidateAEPensionControls = False
				Exit Function
			End If
		End If

		Exit Function

MainValidatePensionControls_Error:

		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.MainValidatePensionControls"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function

	'**
	' Description   : If both control are empty but either EE or Er Value is set
	'                 a warning message is issued.
	Private Function ValidatePensionControls(ByVal vblnMainPensionFund As Boolean) As Boolean
		On Error GoTo MainValidatePensionControls_Error

		Dim idx As Integer
		Dim strMsg As String
		Dim strPensionType As String

		' Starts as True. A section left completely blank passes. The Text comparisons with 0.0
		' are numeric, so "0.00" counts as zero.
		ValidatePensionControls = True
		If vblnMainPensionFund Then
			idx = 0
			strPensionType = "a " & "Main"
			If ((cboFundName(idx).Text = "(None)") Or (cboFundName(idx).Text = "")) And txtSchemeReference(idx).Text = "" _
					And ((cboSchemeType(idx).Text = "(None)") _
					Or (cboSchemeType(idx).Text = "")) _
					And (chkEmployeePercentage(idx).CheckState = System.Windows.Forms.CheckState.Unchecked) _
					And (chkEmployerPercentage(idx).CheckState = System.Windows.Forms.CheckState.Unchecked) _
					And txtEmployeeValue(idx).Text = 0.0# And txtEmployerValue(idx).Text = 0.0# _
					And chkLimits.CheckState = System.Windows.Forms.CheckState.Unchecked And chkErPaysEe.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				Exit Function
			End If
		Else
			' The blank check for the Additional row ignores the limits and employer-pays-employee
			' boxes, which only the Main check includes.
			idx = 1
			strPensionType = "an Additional"
			'Exit the function since all the controls are blank
			If ((cboFundName(idx).Text = "(None)") Or (cboFundName(idx).Text = "")) And txtSchemeReference(idx).Text = "" _
					And ((cboSchemeType(idx).Text = "(None)") _
					Or (cboSchemeType(idx).Text = "")) _
					And (chkEmployeePercentage(idx).CheckState = System.Windows.Forms.CheckState.Unchecked) _
					And (chkEmployerPercentage(idx).CheckState = System.Windows.Forms.CheckState.Unchecked) _
					And txtEmployeeValue(idx).Text = 0.0# And txtEmployerValue(idx).Text = 0.0# Then
				Exit Function
			End If
		End If

		'Check the fund and scheme types
		If cboFundName(idx).Text = "(None)" Or cboSchemeType(idx).Text = "(None)" Then
			' You must select Main or Additional Pension Fund and Scheme
			strMsg = "You must select " & strPensionType & " Pension Fund and Scheme"

			'Display warning message
			Call DisplayWarningMessage(strMsg)
			' Fails when the fund or the scheme still reads "(None)". A combo with empty text is
			' not caught by this test.
			ValidatePensionControls = False
			Exit Function
		End If

		'Check if employer and employee amounts are entered
		If txtEmployeeValue(idx).Text = 0.0# And txtEmployerValue(idx).Text = 0.0# Then
			'You must enter an amount
			strMsg = "You must enter an Employer " & "or Employee amount"

			'Display warning message
			Call DisplayWarningMessage(strMsg)
			' Fails only when both amounts are zero. For example, employee 5 and employer 0
			' passes.
			ValidatePensionControls = False
			Exit Function
		End If

		Exit Function

MainValidatePensionControls_Error:

		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				' Uses the same source name as the AE validator, because both handlers share one
				' label name.
				.Source = "frmPayAdditionDeduction.MainValidatePensionControls"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function

End Class
