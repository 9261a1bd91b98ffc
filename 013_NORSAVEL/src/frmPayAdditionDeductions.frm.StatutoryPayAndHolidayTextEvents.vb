' Handles key, focus, validation and text-change events for the pension employee and employer
' value boxes, the holiday credit boxes and the SSP, SMP, SPP and SAP amount, total and day boxes
' of frmPayAdditionDeductions. KeyPress handlers pass each key through ValidDigit and drop it when
' the result is zero. Enter handlers hand the box to SelectText. Validating handlers reformat to a
' fixed number of decimal places, and some also validate, save values on the open frmMain or call
' SetHolidayCreditBalance. TextChanged handlers raise the form's Dirty flag and a category flag
' (DirtyPension, DirtyAbsence, DirtyAddition or DirtyPay), while two Leave handlers push the SSP
' days into mObjPay or run CalculateSSP.
Option Strict Off
Option Explicit On

Imports VELRERIX.UCIS
Imports BRASAVEL.clsRevisions
Imports TelreNia1718.CommonLogic
Imports BRASAVEL.DateCalculations
Imports BRASAVEL.clsDerivedPayFields
Imports BRASAVEL.AppConstants
Imports BRASAVEL
Imports GalneRen1718
Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Filters a key typed into one box of the employee value control array, using the matching
	''' percentage checkbox to choose how ValidDigit treats it.
	''' </summary>
	Private Sub txtEmployeeValue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeValue.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' GetIndex gives the position of the sending box in its control array; the same index
		' picks the checkbox, so box 0 pairs with chkEmployeePercentage(0) and box 1 with
		' chkEmployeePercentage(1).
		Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)
		
		' The first ValidDigit argument is True when the percentage box is unchecked and False
		' when it is checked; the second argument is True in both cases.
		If chkEmployeePercentage(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
			KeyAscii = ValidDigit(KeyAscii, True, True)
		Else
			KeyAscii = ValidDigit(KeyAscii, False, True)
		End If
		
		
		
		' The filtered code replaces the typed character, and a code of 0 marks the key as
		' Handled, so the text box does not insert anything for it.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' Cancel starts from the incoming eventArgs.Cancel, so a cancel already set elsewhere is kept;
	''' this handler only ever sets it to True. The value is copied back at EventExitSub, and a True
	''' result keeps focus in the box.
	''' </summary>
	Private Sub txtEmployeeValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeeValue.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)
		
		On Error GoTo ErrHandler
		
		' The main form is found by name among the open forms; its save fields receive the
		' accepted value below.
		Dim mfrmMain As frmMain = System.Windows.Forms.Application.OpenForms.Item("frmMain")
		' A cleared box is turned into "0" before the numeric test, so emptying it is accepted as
		' a zero value rather than blocking focus.
		If txtEmployeeValue(Index).Text = "" Then txtEmployeeValue(Index).Text = CStr(0)
		' Text that is not numeric cancels the move without reformatting, so what the user typed
		' stays in the box for correction.
		If IsNumericNet(txtEmployeeValue(Index).Text) Then
			' Formatting runs before ValidateEeErValue, so the box already holds the two-place
			' form when the check runs and when CDbl reads it below.
			FormatNumber_Renamed(txtEmployeeValue(Index), 2)
			If Not ValidateEeErValue(Index) Then
				Cancel = True
			Else
				' Example: typing 5 in box 1 formats it to two places, and if ValidateEeErValue
				' accepts it, 5 is stored in mdblSavePensionAddEeValue; box 0 would store it in
				' mdblSavePensionMainEeValue instead.
				If Index = 0 Then
					mfrmMain.mdblSavePensionMainEeValue = CDbl(txtEmployeeValue(Index).Text)
				Else
					mfrmMain.mdblSavePensionAddEeValue = CDbl(txtEmployeeValue(Index).Text)
				End If
			End If
		Else
			Cancel = True
		End If
		' Only the local reference is cleared; the frmMain form itself stays open.
		mfrmMain = Nothing
		
		
		
		' The success path jumps over the error handler straight to the line that copies Cancel
		' back.
		GoTo EventExitSub
ErrHandler: 
		' Any runtime error in the handler, including one from the frmMain lookup or from CDbl, is
		' raised again with the same number and description rather than swallowed.
		With Err()
			' The source is renamed only when it is still the project name "NORSAVEL". An error
			' that already carries a more specific source from deeper code keeps it.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtEmployeeValue_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Any change to an employer value box, including one made from code, marks the form and the
	''' pension data as changed.
	''' </summary>
	Private Sub txtEmployerValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployerValue.TextChanged
		
		Dim Index As Short = txtEmployerValue.GetIndex(eventSender)
		
		
		Me.Dirty = True
		DirtyPension = True
		
	End Sub
	''' <summary>
	''' Entering any employer value box passes that box to SelectText with a second argument of 0.
	''' </summary>
	Private Sub txtEmployerValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployerValue.Enter
		
		Dim Index As Short = txtEmployerValue.GetIndex(eventSender)
		
		SelectText(txtEmployerValue(Index), 0)
		
	End Sub
	''' <summary>
	''' Mirrors the employee key filter, but reads the employer percentage checkbox at the same
	''' index.
	''' </summary>
	Private Sub txtEmployerValue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployerValue.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim Index As Short = txtEmployerValue.GetIndex(eventSender)
		
		If chkEmployerPercentage(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
			KeyAscii = ValidDigit(KeyAscii, True, True)
		Else
			KeyAscii = ValidDigit(KeyAscii, False, True)
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' Follows the same sequence as the employee Validating handler: empty becomes 0, non-numeric
	''' text cancels, numeric text is formatted, checked and saved to frmMain.
	''' </summary>
	Private Sub txtEmployerValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployerValue.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		Dim Index As Short = txtEmployerValue.GetIndex(eventSender)
		
		On Error GoTo ErrHandler
		
		Dim mfrmMain As frmMain = System.Windows.Forms.Application.OpenForms.Item("frmMain")
		If txtEmployerValue(Index).Text = "" Then txtEmployerValue(Index).Text = CStr(0)
		If IsNumericNet(txtEmployerValue(Index).Text) Then
			FormatNumber_Renamed(txtEmployerValue(Index), 2)
			' As in the employee handler, this passes Index to ValidateEeErValue. The saved field
			' below also depends on Index.
			If Not ValidateEeErValue(Index) Then
				Cancel = True
			Else
				If Index = 0 Then
					' Box 0 saves to the main employer field and any other index saves to the
					' additional employer field.
					mfrmMain.mdblSavePensionMainErValue = CDbl(txtEmployerValue(Index).Text)
				Else
					mfrmMain.mdblSavePensionAddErValue = CDbl(txtEmployerValue(Index).Text)
				End If
			End If
		Else
			Cancel = True
		End If
		mfrmMain = Nothing
		
		
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtEmployerValue_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Holiday credit edits count as absence changes as well as a general change to the form.
	''' </summary>
	Private Sub txtHolCreditsAdjustment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolCreditsAdjustment.TextChanged
		
		Dirty = True
		DirtyAbsence = True
		
	End Sub
	Private Sub txtHolCreditsAdjustment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolCreditsAdjustment.Enter
		
		SelectText(txtHolCreditsAdjustment, 0)
		
	End Sub
	''' <summary>
	''' Filters keys for the holiday credits adjustment and also refuses a second decimal point.
	''' </summary>
	Private Sub txtHolCreditsAdjustment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolCreditsAdjustment.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		' Refuses a further decimal point when the text already has one, and shows a message.
		' The test reads the text before this key is inserted.
		If txtHolCreditsAdjustment.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
			DisplayValidationMessage("Only one decimal place may be entered.")
			eventArgs.Handled = True
		End If
		
		' Handled may already be True from the decimal point test, and writing KeyChar back does
		' not clear it. Example: with "1.5" in the box, typing "." finds IndexOf = 1, shows the
		' message and leaves the text as "1.5".
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' This handler has no path that sets Cancel, so leaving the box is never blocked here; errors
	''' are re-raised instead.
	''' </summary>
	Private Sub txtHolCreditsAdjustment_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolCreditsAdjustment.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		
		FormatNumber_Renamed(txtHolCreditsAdjustment, 2)
		
		' SetHolidayCreditBalance runs after formatting, so it sees the adjustment already at two
		' decimal places.
		SetHolidayCreditBalance()
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtHolCreditsAdjustment_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Marks both the form and the absence data as changed on every edit.
	''' </summary>
	Private Sub txtHolidayGPPer_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayGPPer.TextChanged
		
		Dirty = True
		DirtyAbsence = True
		
	End Sub
	Private Sub txtHolidayGPPer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayGPPer.Enter
		
		SelectText(txtHolidayGPPer, 0)
		
	End Sub
	Private Sub txtHolidayGPPer_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayGPPer.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' The first ValidDigit argument is False here, unlike the adjustment box, and there is no
		' single-decimal-point message for this box.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' Formatting depends on the current user's QPayMode; when it is off, the text is left exactly
	''' as typed and nothing else happens.
	''' </summary>
	Private Sub txtHolidayGPPer_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayGPPer.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		If gobjGlobalData.CurrentUser.QPayMode Then
			FormatNumber_Renamed(txtHolidayGPPer, 2)
		End If
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtHolidayGPPer_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtHolPayCreditsBalance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCreditsBalance.TextChanged
		
		Dirty = True
		DirtyAbsence = True
		
	End Sub
	Private Sub txtHolPayCreditsBalance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCreditsBalance.Enter
		
		SelectText(txtHolPayCreditsBalance, 0)
		
	End Sub
	''' <summary>
	''' The key code passes through ValidDigit twice, first with False and then with True as the
	''' first argument; the second call receives the result of the first.
	''' </summary>
	Private Sub txtHolPayCreditsBalance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolPayCreditsBalance.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		KeyAscii = ValidDigit(KeyAscii, False, True)
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		' Uses the same test as the adjustment box: a "." is refused with a message when the text
		' already contains one.
		If txtHolPayCreditsBalance.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
			DisplayValidationMessage("Only one decimal place may be entered.")
			eventArgs.Handled = True
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	Private Sub txtHolPayCreditsBalance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolPayCreditsBalance.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		' As with txtHolidayGPPer, formatting to two places happens only in QPayMode.
		If gobjGlobalData.CurrentUser.QPayMode Then
			FormatNumber_Renamed(txtHolPayCreditsBalance, 2)
		End If
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtHolPayCreditsBalance_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtHolPayCreditTaken_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCreditTaken.TextChanged
		
		Dirty = True
		DirtyAbsence = True
		
	End Sub
	Private Sub txtHolPayCreditTaken_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCreditTaken.Enter
		
		SelectText(txtHolPayCreditTaken, 0)
		
	End Sub
	''' <summary>
	''' Uses the same key rules as the holiday credits adjustment: ValidDigit with True, True plus
	''' the single decimal point check.
	''' </summary>
	Private Sub txtHolPayCreditTaken_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolPayCreditTaken.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		If txtHolPayCreditTaken.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
			DisplayValidationMessage("Only one decimal place may be entered.")
			eventArgs.Handled = True
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' Formats the credits taken and then calls SetHolidayCreditBalance, the same order as the
	''' adjustment box, so either box can trigger that call.
	''' </summary>
	Private Sub txtHolPayCreditTaken_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolPayCreditTaken.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		
		FormatNumber_Renamed(txtHolPayCreditTaken, 2)
		
		SetHolidayCreditBalance()
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtHolPayCreditTaken_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Only the general Dirty flag is raised here; no category flag is set.
	''' </summary>
	Private Sub txtNewBasic_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewBasic.TextChanged
		
		Dirty = True
		
	End Sub
	Private Sub txtPayandBillRef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayandBillRef.TextChanged
		
		' While Populated is False, changes to this box leave both Dirty and DirtyAddition
		' untouched.
		If Me.Populated Then
			Dirty = True
			DirtyAddition = True
		End If
		
	End Sub
	Private Sub txtPayandBillRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayandBillRef.Enter
		
		SelectText(txtPayandBillRef, 0)
		
	End Sub
	''' <summary>
	''' An SAP amount edit counts as a pay change.
	''' </summary>
	Private Sub txtSAPAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPAmount.TextChanged
		
		Dirty = True
		DirtyPay = True
		
	End Sub
	Private Sub txtSAPAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPAmount.Enter
		
		SelectText(txtSAPAmount, 0)
		
	End Sub
	Private Sub txtSAPAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSAPAmount.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' Unlike the handlers with an error label, any error from FormatNumber_Renamed here propagates
	''' with its source unchanged.
	''' </summary>
	Private Sub txtSAPAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSAPAmount.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		FormatNumber_Renamed(txtSAPAmount, 2)
		
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Only the absence flag is set here; the general Dirty flag is left as it is.
	''' </summary>
	Private Sub txtSAPTotal_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPTotal.TextChanged
		
		DirtyAbsence = True
		
	End Sub
	Private Sub txtSAPTotal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPTotal.Enter
		
		SelectText(txtSAPTotal, 0)
		
	End Sub
	Private Sub txtSAPTotal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSAPTotal.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	Private Sub txtSAPTotal_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSAPTotal.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		' ArithmeticCalculation runs on the box before formatting; whatever it returns, the box is
		' then formatted to two places.
		If ArithmeticCalculation(txtSAPTotal, "") Then
		End If
		
		FormatNumber_Renamed(txtSAPTotal, 2)
		
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtSAPTotal_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Every box in the scheme reference array marks the pension data as changed.
	''' </summary>
	Private Sub txtSchemeReference_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchemeReference.TextChanged
		
		Dim Index As Short = txtSchemeReference.GetIndex(eventSender)
		
		Dirty = True
		DirtyPension = True
		
	End Sub
	Private Sub txtSchemeReference_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchemeReference.Enter
		
		Dim Index As Short = txtSchemeReference.GetIndex(eventSender)
		
		SelectText(txtSchemeReference(Index), 0)
		
	End Sub
	''' <summary>
	''' As with the SAP total, only DirtyAbsence is raised.
	''' </summary>
	Private Sub txtSMPTotal_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPTotal.TextChanged
		
		DirtyAbsence = True
		
	End Sub
	Private Sub txtSMPTotal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPTotal.Enter
		
		SelectText(txtSMPTotal, 0)
		
	End Sub
	Private Sub txtSMPTotal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSMPTotal.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	Private Sub txtSMPTotal_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSMPTotal.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		FormatNumber_Renamed(txtSMPTotal, 2)
		
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtSMPTotal_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Like txtNewBasic, only the general Dirty flag is set.
	''' </summary>
	Private Sub txtSPPAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSPPAmount.TextChanged
		
		Dirty = True
		
	End Sub
	Private Sub txtSPPAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSPPAmount.Enter
		
		SelectText(txtSPPAmount, 0)
		
	End Sub
	Private Sub txtSPPAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSPPAmount.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' Formats the SPP amount to two places; there is no error label, so failures propagate
	''' unchanged.
	''' </summary>
	Private Sub txtSPPAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSPPAmount.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		
		FormatNumber_Renamed(txtSPPAmount, 2)
		
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Only the absence flag is set for the SPP total.
	''' </summary>
	Private Sub txtSPPTotal_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSPPTotal.TextChanged
		
		DirtyAbsence = True
		
	End Sub
	Private Sub txtSPPTotal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSPPTotal.Enter
		
		SelectText(txtSPPTotal, 0)
		
	End Sub
	Private Sub txtSPPTotal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSPPTotal.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	Private Sub txtSPPTotal_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSPPTotal.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		
		FormatNumber_Renamed(txtSPPTotal, 2)
		
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtSPPTotal_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' A change to the SSP day count marks both the form and the absence data as changed.
	''' </summary>
	Private Sub txtSSPDays_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPDays.TextChanged
		
		Dirty = True
		DirtyAbsence = True
		
	End Sub
	Private Sub txtSSPDays_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPDays.Enter
		
		SelectText(txtSSPDays, 0)
		
	End Sub
	Private Sub txtSSPDays_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSSPDays.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		
		' This is the only box in this file whose ValidDigit call passes False as the second
		' argument.
		KeyAscii = ValidDigit(KeyAscii, False, False)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' In Windows Forms, Leave fires before Validating, so SSPDays is taken from the text as typed,
	''' before the Validating handler reformats it. An empty box gives 0 here.
	''' </summary>
	Private Sub txtSSPDays_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPDays.Leave
		
		If txtSSPDays.Text <> "" Then
			' CInt raises an error for text it cannot convert, and there is no error label in this
			' handler.
			mObjPay.SSPDays = CInt(txtSSPDays.Text)
		Else
			mObjPay.SSPDays = 0
		End If
		
	End Sub
	Private Sub txtSSPDays_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSSPDays.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		FormatNumber_Renamed(txtSSPDays, 0)
		
		' After formatting to whole numbers, an empty result is replaced with "0", so the box is
		' never left blank.
		If txtSSPDays.Text = "" Then txtSSPDays.Text = "0"
		
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtSSPPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPPaid.TextChanged
		
		If Me.Populated Then
			' Once the form is populated, every change to the SSP paid text recalculates the pay
			' adjustment with the reduce-basic-pay-by-SSP option, before the flags are set.
			CalculatePayAdjustment(qgOptPayAdjustment.qgReduceBasicPayBySSP)
			Dirty = True
			DirtyPay = True
		End If
		
	End Sub
	''' <summary>
	''' Only DirtyAbsence is raised for the SSP total.
	''' </summary>
	Private Sub txtSSPTotal_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPTotal.TextChanged
		
		DirtyAbsence = True
		
	End Sub
	Private Sub txtSSPTotal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPTotal.Enter
		
		SelectText(txtSSPTotal, 0)
		
	End Sub
	Private Sub txtSSPTotal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSSPTotal.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, True, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	Private Sub txtSSPTotal_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSSPTotal.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo ErrHandler
		
		FormatNumber_Renamed(txtSSPTotal, 2)
		
		GoTo EventExitSub
ErrHandler: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.txtSSPTotal_Validate"
			End If
			'UPGRADE_WARNING: Err property Err.Number has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			'UPGRADE_WARNING: Err property Err.Description has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtSSPValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPValue.Enter
		
		SelectText(txtSSPValue, 0)
		
	End Sub
	Private Sub txtSSPValue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSSPValue.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' CalculateSSP runs on Leave, which comes before Validating, so it reads the value before the
	''' decimal places below are applied.
	''' </summary>
	Private Sub txtSSPValue_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPValue.Leave
		
		CalculateSSP()
		
	End Sub
	Private Sub txtSSPValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSSPValue.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		
		' With chkDays checked, the value is formatted with no decimal places, as a day count;
		' otherwise it is formatted to two places.
		If chkDays.CheckState = System.Windows.Forms.CheckState.Checked Then
			FormatNumber_Renamed(txtSSPValue, 0)
		Else
			FormatNumber_Renamed(txtSSPValue, 2)
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' SSP value edits count as pay changes.
	''' </summary>
	Private Sub txtSSPValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPValue.TextChanged
		
		Dirty = True
		DirtyPay = True
		
	End Sub
	Private Sub txtQualifyingDays_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualifyingDays.Enter
		
		SelectText(txtQualifyingDays, 0)
		
	End Sub
	Private Sub txtQualifyingDays_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtQualifyingDays.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Qualifying days use the same ValidDigit arguments as the SSP value box and are formatted
		' as whole numbers on Validating.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	Private Sub txtQualifyingDays_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtQualifyingDays.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		FormatNumber_Renamed(txtQualifyingDays, 0)
		
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Any edit to the qualifying days marks the form and the pay data as changed.
	''' </summary>
	Private Sub txtQualifyingDays_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualifyingDays.TextChanged
		
		Dirty = True
		DirtyPay = True
		
	End Sub
	''' <summary>
	''' The SMP amount box has only this Enter handler in this file, which passes it to SelectText
	''' with 0.
	''' </summary>
	Private Sub txtSMPAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPAmount.Enter
		
		SelectText(txtSMPAmount, 0)
		
	End Sub
End Class
