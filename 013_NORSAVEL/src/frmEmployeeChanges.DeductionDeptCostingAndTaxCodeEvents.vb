' Keystroke, validation and change-tracking handlers for the deduction, AEO, department costing,
' tax code, previous-employment and password fields of frmEmployeeChanges. KeyPress handlers send
' each key through ValidDigit or ValidAlphaNumeric and swallow it when the result is zero, and
' some add their own checks on decimal points, signs and decimal places. Validating handlers
' reformat amounts to two decimals with FormatNumber_Renamed, check the result, report problems
' through DisplayValidationMessage, and set Cancel so WinForms keeps focus in the field.
' TextChanged handlers set the shared Dirty flag along with a section flag such as DirtyAEO,
' DirtyStaticData, DirtyPayParam, DirtyPrevEmp or DirtyAddition.
#Region "Imports"
Imports System.Math
Imports System.Convert
Imports System.Collections.ObjectModel
Imports BRASAVEL
Imports GalneRen1718
Imports TelreNia1718
Imports NORMEVEX
Imports DORVAVO
Imports NorteTor.TALMEVIKPensionBLL
Imports NorteTor.TALMEVIKPensionPL



#End Region

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Events"

    ''' <summary>
    ''' Reformats the AEO starting amount, seeds the balance for a new order, checks the amount
    ''' against what has already been deducted, rejects a misplaced sign, and refreshes which AEO
    ''' controls are enabled.
    ''' </summary>
    Private Sub txtAEOStartingAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAEOStartingAmount.Validating
        ' Cancel is held in a local and written back only at EventExitSub. On the error path,
        ' Raise leaves the handler before that point, so eventArgs.Cancel keeps whatever value it
        ' came in with.
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrHandler

        Dim strMessage As String

        ' Formatting runs only on non-empty text. Empty text is then set to "0.00", so the checks
        ' further down always see some text.
        If Len(txtAEOStartingAmount.Text) > 0 Then
            FormatNumber_Renamed(txtAEOStartingAmount, 2)
        End If

        If txtAEOStartingAmount.Text = "" Then
            txtAEOStartingAmount.Text = "0.00"
        End If


        ' For a new order the balance starts equal to the starting amount, but only while the
        ' balance box is blank. A balance the user has already typed is kept.
        If ((ModificationModeAEO = qgModificationModeEnum.qgModificationModeInsert) And Trim(txtAEOBalance.Text) = "") Then
            txtAEOBalance.Text = txtAEOStartingAmount.Text
        End If

        ' This check needs at least one loaded AEO and update mode, and it converts with CDbl only
        ' after IsNumeric has accepted the balance text.
        If mcolEmployeeAEOs.Count > 0 And ModificationModeAEO = qgModificationModeEnum.qgModificationModeUpdate Then
            If IsNumeric(txtAEOBalance.Text) Then
                If CDbl(txtAEOStartingAmount.Text) < CDbl(txtAEOStartingAmount.Text) - CDbl(txtAEOBalance.Text) Then
                    Cancel = True
                    DisplayValidationMessage("Starting amount can not be less than amount already deducted")
                End If
            End If
        End If

        ' Control enabling depends on the order type text and the payment-finished checkbox, so it
        ' is refreshed after each validation, including one that cancels.
        EnableAEOControlsByOrderType(cboOrderType.Text, CBool(chkPaymentFinished.CheckState))

        ' The tooltip shows the formatted value, so the full amount can still be read when the box
        ' is too narrow to show it.
        ToolTip1.SetToolTip(txtAEOStartingAmount, txtAEOStartingAmount.Text)

        ' A sign at position 0 passes and a sign anywhere else fails. For example, "-5.00" passes,
        ' "5.00-" fails, and "-5-" fails because LastIndexOf returns 2.
        If txtAEOStartingAmount.Text.IndexOf("-") > 0 Or txtAEOStartingAmount.Text.LastIndexOf("-") > 0 Then
            strMessage = "Invalid minus sign."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If


        If txtAEOStartingAmount.Text.IndexOf("+") > 0 Or txtAEOStartingAmount.Text.LastIndexOf("+") > 0 Then
            strMessage = "Invalid plus sign."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If


        GoTo EventExitSub
' Errors raised with the source "NORSAVEL" are relabelled with this handler's name and raised
' again, so the caller can see which event failed. Any other source is passed on unchanged.
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtAEOStartingAmount_Validating"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Both flags are set on every change, with no Populated check, so filling this field in code
    ''' also marks the AEO section as changed.
    ''' </summary>
    Private Sub txtAOEIssuingBodyReference_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAOEIssuingBodyReference.TextChanged
        Dirty = True
        DirtyAEO = True
    End Sub

    Private Sub txtAOEIssuingBodyReference_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAOEIssuingBodyReference.Enter
        ' Selects the field's text on entry through the shared SelectText helper.
        SelectText(txtAOEIssuingBodyReference, 0)
    End Sub


    Private Sub txtAOEIssuingBodyReference_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAOEIssuingBodyReference.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        ' Only refreshes the tooltip. This handler never cancels.
        ToolTip1.SetToolTip(txtAOEIssuingBodyReference, txtAOEIssuingBodyReference.Text)

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Any change to the autopay number marks the form and its static-data section as changed.
    ''' </summary>
    Private Sub txtAutopayNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAutopayNumber.TextChanged
        Dirty = True
        DirtyStaticData = True
    End Sub

    Private Sub txtAutopayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAutopayNumber.Enter
        SelectText(txtAutopayNumber, 0)
    End Sub

    'UPGRADE_WARNING: Event txtDeductionAmount.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeductionAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeductionAmount.KeyPress
        ' Filters keys for the deduction amount. The key goes through ValidDigit with both flags
        ' True, and the checks then stack up: a read-only warning, a single decimal point, a sign
        ' only at the start, and at most two decimal places. Any check can set Handled, which
        ' swallows the key.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim decPos As Integer
        Dim strMessage As String

        ' ValidDigit returns the key code to use. A zero result is treated below as a rejected
        ' key.
        KeyAscii = ValidDigit(KeyAscii, True, True)

        ' The warning is shown on every key press while the box is read-only. This check does not
        ' set Handled.
        If txtDeductionAmount.ReadOnly Then
            strMessage = "Decrementing balance deductions can not be changed " & vbNewLine & _
                         "unless the employee is closed"
            DisplayValidationMessage(strMessage)
        End If

        ' The filtered code is written back before the later checks, so they compare against the
        ' key as ValidDigit left it.
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' A second point is refused when the text already holds one. The key is swallowed
        ' along with the message.
        If txtDeductionAmount.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If


        ' The minus check reads the key being pressed, so a minus typed after position 0 is
        ' refused at once. The plus check reads the text before the current key is added:
        ' IndexOf and LastIndexOf greater than zero reject a plus anywhere but the first position.
        If eventArgs.KeyChar = "-" And txtDeductionAmount.SelectionStart > 0 Then
            strMessage = "Invalid minus sign."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If


        If txtDeductionAmount.Text.IndexOf("+") > 0 Or txtDeductionAmount.Text.LastIndexOf("+") > 0 Then
            strMessage = "Invalid Plus sign."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If

        ' The decimal-place guard is skipped when the whole text is selected, because typing then
        ' replaces it. It is also skipped for codes 26 and below, which includes backspace (8).
        If (txtDeductionAmount.Text.Length <> txtDeductionAmount.SelectionLength) Then
            If KeyAscii > 26 Then
                ' IndexOf returns -1 when there is no point. SelectionStart is never negative, so
                ' the caret test below is then always true, and decPos > 0 is what stops the
                ' check.
                decPos = txtDeductionAmount.Text.IndexOf(".")

                If txtDeductionAmount.SelectionStart > decPos Then
                    If txtDeductionAmount.SelectedText.Length = 0 Then

                        ' Example: the text is "12.34", so decPos is 2 and the length is 5, which
                        ' equals 2 + 3. With the caret at 5 and nothing selected, a further digit
                        ' is refused. "0.00" is exempt, so typing after the default value is not
                        ' blocked here.
                        If decPos > 0 And txtDeductionAmount.Text.Trim().Length = decPos + 3 And txtDeductionAmount.Text <> "0.00" Then

                            strMessage = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If

                    End If
                End If
            End If
        End If
        ' The key is written back again so the KeyChar that is passed on matches the final
        ' KeyAscii.
        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeductionAmount.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the deduction amount to two decimals, then cancels when a minus or plus sign sits
    ''' anywhere other than the first position.
    ''' </summary>
    Private Sub txtDeductionAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeductionAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String

        If Len(txtDeductionAmount.Text) > 0 Then
            FormatNumber_Renamed(txtDeductionAmount, 2)
        End If

        ' Cancel is written back early. The sign checks below set eventArgs.Cancel directly rather
        ' than through the local.
        eventArgs.Cancel = Cancel

        ' The checks run on the text after formatting, using the same position rule as the AEO
        ' starting amount: a sign at index 0 passes and a later one fails.
        If txtDeductionAmount.Text.IndexOf("-") > 0 Or txtDeductionAmount.Text.LastIndexOf("-") > 0 Then
            strMessage = "Invalid minus sign."
            DisplayValidationMessage(strMessage)
            eventArgs.Cancel = True
        End If


        If txtDeductionAmount.Text.IndexOf("+") > 0 Or txtDeductionAmount.Text.LastIndexOf("+") > 0 Then
            strMessage = "Invalid plus sign."
            DisplayValidationMessage(strMessage)
            eventArgs.Cancel = True
        End If

    End Sub



    ''' <summary>
    ''' Replaces the key code in place, through the ByRef parameter, with ValidDigit's result. Its
    ''' first flag is False, unlike the True used by the deduction amount.
    ''' </summary>
    Private Sub txtDeductionInterest_KeyPress(ByRef KeyAscii As Short)

        KeyAscii = ValidDigit(KeyAscii, False, True)

    End Sub

    'UPGRADE_WARNING: Event txtDeductionStartingAmount.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeductionStartingAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeductionStartingAmount.KeyPress
        ' Filters keys for the deduction starting amount with ValidDigit (False, True) and applies
        ' the same two-decimal-place guard as the deduction amount. It has no read-only warning
        ' and no decimal-point or sign checks.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim decPos As Integer
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeductionStartingAmount.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


        ' Same rule as the deduction amount: no check when all the text is selected or the key is
        ' a control code. Otherwise a third digit after the point is refused unless the text is
        ' "0.00".
        If (txtDeductionStartingAmount.Text.Length <> txtDeductionStartingAmount.SelectionLength) Then
            If KeyAscii > 26 Then
                decPos = txtDeductionStartingAmount.Text.IndexOf(".")

                If txtDeductionStartingAmount.SelectionStart > decPos Then
                    If txtDeductionStartingAmount.SelectedText.Length = 0 Then

                        If decPos > 0 And txtDeductionStartingAmount.Text.Trim().Length = decPos + 3 And txtDeductionStartingAmount.Text <> "0.00" Then

                            strMessage = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Normalises the starting amount, copies it into the balance for a new deduction, and in
    ''' update mode refuses an amount lower than the brought-forward loan deduction stored for the
    ''' selected row.
    ''' </summary>
    Private Sub txtDeductionStartingAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeductionStartingAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrHandler

        ' Empty text becomes "0.00" instead of being formatted, so the CDbl conversion further
        ' down always has a number to work with.
        If Len(txtDeductionStartingAmount.Text) > 0 Then
            FormatNumber_Renamed(txtDeductionStartingAmount, 2)
        Else
            txtDeductionStartingAmount.Text = "0.00"
        End If

        ' In insert mode the balance is overwritten on every validation, unlike the AEO handler,
        ' which fills it only when it is blank.
        If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then
            txtDeductionBalance.Text = txtDeductionStartingAmount.Text
        End If


        If mcolEmployeeDeductions.Count > 0 And ModificationModeDeduction = qgModificationModeEnum.qgModificationModeUpdate Then
            'UPGRADE_WARNING: Dependent collection item assignment is currently not supported (EmployeeDeductions). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="99432804-F36D-49EF-BDDC-C482FB27B6F1"'
            If IsNumeric(mcolEmployeeDeductions(lvwDeduction.FocusedItem.Index + 1).BFLoanDeduction) Then
                ' Example: if BFLoanDeduction is 150 and the amount entered is 100.00, Cancel is
                ' set and the message is shown. An amount of 150.00 or more passes.
                If CDbl(txtDeductionStartingAmount.Text) < mcolEmployeeDeductions(lvwDeduction.FocusedItem.Index + 1).BFLoanDeduction Then
                    Cancel = True
                    DisplayValidationMessage("Starting amount can not be less than amount already deducted")
                End If
            End If
        End If


        GoTo EventExitSub
' Same relabel-and-raise pattern as the AEO handler. The Raise exits before EventExitSub, so
' Cancel is not written back on this path.
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtDeductionStartingAmount_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' For costing fields 1 to 4, TextChanged also calls EnableDeptCostings, so the other costing
    ''' fields are re-evaluated on every edit.
    ''' </summary>
    Private Sub txtDeptCosting1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting1.TextChanged
        Dirty = True
        EnableDeptCostings()
    End Sub

    Private Sub txtDeptCosting1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting1.Enter
        SelectText(txtDeptCosting1, 0)
    End Sub

    'UPGRADE_WARNING: Event txtDeptCosting1.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeptCosting1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeptCosting1.KeyPress
        ' Filters keys with ValidDigit (False, True), then refuses a second decimal point. There
        ' is no check on the number of decimal places here.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeptCosting1.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' The test uses the text before the key is added, so the first point is accepted and any
        ' later one is swallowed.
        If txtDeptCosting1.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the percentage to two decimals, cancels when it is above 100, and re-runs
    ''' EnableDeptCostings whichever way the check goes.
    ''' </summary>
    Private Sub txtDeptCosting1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeptCosting1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String

        FormatNumber_Renamed(txtDeptCosting1, 2)

        ' The text is converted to a number for the comparison. "100.00" passes and "100.01" is
        ' refused.
        If txtDeptCosting1.Text > 100 Then
            strMessage = "Percentage may not exceed 100."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        EnableDeptCostings()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Same as costing field 1: marks the form as changed and refreshes the enabling of the costing
    ''' fields.
    ''' </summary>
    Private Sub txtDeptCosting2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting2.TextChanged
        Dirty = True
        EnableDeptCostings()
    End Sub

    Private Sub txtDeptCosting2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting2.Enter
        SelectText(txtDeptCosting2, 0)
    End Sub

    'UPGRADE_WARNING: Event txtDeptCosting2.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeptCosting2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeptCosting2.KeyPress
        ' Same key filtering as costing field 1: ValidDigit (False, True) and a single decimal
        ' point.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeptCosting2.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


        If txtDeptCosting2.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as costing field 1: two decimals, no more than 100, then EnableDeptCostings.
    ''' </summary>
    Private Sub txtDeptCosting2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeptCosting2.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String

        FormatNumber_Renamed(txtDeptCosting2, 2)

        If txtDeptCosting2.Text > 100 Then
            strMessage = "Percentage may not exceed 100."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        EnableDeptCostings()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Marks the form as changed and refreshes the enabling of the costing fields.
    ''' </summary>
    Private Sub txtDeptCosting3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting3.TextChanged
        Dirty = True
        EnableDeptCostings()
    End Sub

    Private Sub txtDeptCosting3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting3.Enter
        SelectText(txtDeptCosting3, 0)
    End Sub

    'UPGRADE_WARNING: Event txtDeptCosting3.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeptCosting3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeptCosting3.KeyPress
        ' Same key filtering as the other costing fields.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeptCosting3.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


        If txtDeptCosting3.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal and 100-percent rule as the other costing fields.
    ''' </summary>
    Private Sub txtDeptCosting3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeptCosting3.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String

        FormatNumber_Renamed(txtDeptCosting3, 2)

        If txtDeptCosting3.Text > 100 Then
            strMessage = "Percentage may not exceed 100."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        EnableDeptCostings()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Marks the form as changed and refreshes the enabling of the costing fields.
    ''' </summary>
    Private Sub txtDeptCosting4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting4.TextChanged
        Dirty = True
        EnableDeptCostings()
    End Sub

    Private Sub txtDeptCosting4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting4.Enter
        SelectText(txtDeptCosting4, 0)
    End Sub

    'UPGRADE_WARNING: Event txtDeptCosting4.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeptCosting4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeptCosting4.KeyPress
        ' Same key filtering as the other costing fields.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeptCosting4.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


        If txtDeptCosting4.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal and 100-percent rule as the other costing fields.
    ''' </summary>
    Private Sub txtDeptCosting4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeptCosting4.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String

        FormatNumber_Renamed(txtDeptCosting4, 2)

        If txtDeptCosting4.Text > 100 Then
            strMessage = "Percentage may not exceed 100."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        EnableDeptCostings()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Unlike fields 1 to 4, editing field 5 only sets Dirty and does not call EnableDeptCostings.
    ''' Its Validating handler does call it.
    ''' </summary>
    Private Sub txtDeptCosting5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting5.TextChanged
        Dirty = True
    End Sub

    Private Sub txtDeptCosting5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeptCosting5.Enter
        SelectText(txtDeptCosting5, 0)
    End Sub

    'UPGRADE_WARNING: Event txtDeptCosting5.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDeptCosting5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeptCosting5.KeyPress
        ' Same key filtering as the other costing fields.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object DeptCosting5.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        If txtDeptCosting5.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal and 100-percent rule, followed by EnableDeptCostings.
    ''' </summary>
    Private Sub txtDeptCosting5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeptCosting5.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String
        FormatNumber_Renamed(txtDeptCosting5, 2)

        If txtDeptCosting5.Text > 100 Then
            strMessage = "Percentage may not exceed 100."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        EnableDeptCostings()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Address lines form a control array. GetIndex returns which line raised the event.
    ''' </summary>
    Private Sub txtEmployeeAddress_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeAddress.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtEmployeeAddress.GetIndex(eventSender)

        ' A key passes if its upper-case form is in the allowed list, or if its code is 26 or
        ' below, which lets control keys such as backspace through. Any other key is set to zero
        ' and swallowed. For example, "@" is refused and "&" is accepted.
        If InStr(1, "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?",
            UCase(Chr(KeyAscii))) = 0 And KeyAscii > 26 Then
            If KeyAscii = 32 Then
                If Trim(txtEmployeeAddress(Index).Text) = "" Then
                    KeyAscii = 0
                End If
            Else
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtEmployeeAddress_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeeAddress.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtEmployeeAddress.GetIndex(eventSender)

        ' The field rules are applied by ValidateControl, looked up by control name. The same name
        ' is used for every address line.
        If Not ValidateControl("txtEmployeeAddress") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtEmployeePostCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeePostCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Postcode validation is handled by ValidateControl. A False result keeps focus in the
        ' field.
        If Not ValidateControl("txtEmployeePostCode") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The flags are set only while Populated is True, so changes made while Populated is False
    ''' leave the pay-parameter section unmarked.
    ''' </summary>
    Private Sub txtNewTaxCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewTaxCode.TextChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub


    ''' <summary>
    ''' Enters with SelectText using the argument 2, unlike the 0 used by most of the other fields
    ''' here.
    ''' </summary>
    Private Sub txtNewTaxCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewTaxCode.Enter
        SelectText(txtNewTaxCode, 2)
    End Sub

    Private Sub txtNewTaxCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNewTaxCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Tax code keys go through ValidAlphaNumeric (True, False), and a zero result is
        ' swallowed.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The handler acts only when an option becomes checked. The option being cleared in the same
    ''' switch therefore does not set the flags a second time.
    ''' </summary>
    Private Sub optNewTaxBasis_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNewTaxBasis.CheckedChanged
        Dim Index As Short
        If eventSender.Checked Then
            Index = optNewTaxBasis.GetIndex(eventSender)

            If Populated Then
                Dirty = True
                DirtyPayParam = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' WinForms raises Enter before GotFocus, so this call with 0 runs after the Enter handler's
    ''' call with 2.
    ''' </summary>
    Private Sub mecTaxCodeEffectiveDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecTaxCodeEffectiveDate.GotFocus
        SelectMaskedEditText(mecTaxCodeEffectiveDate, 0)
    End Sub

    ''' <summary>
    ''' Like the other tax fields, this one marks the pay-parameter section only once Populated is
    ''' True.
    ''' </summary>
    Private Sub mecTaxCodeEffectiveDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTaxCodeEffectiveDate.TextChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub

    Private Sub mecTaxCodeEffectiveDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTaxCodeEffectiveDate.Enter
        SelectMaskedEditText(mecTaxCodeEffectiveDate, 2)
    End Sub

    Private Sub mecTaxCodeEffectiveDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecTaxCodeEffectiveDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Date validation is handled by ValidateControl. A False result cancels, which keeps focus
        ' in the masked field.
        If Not ValidateControl("mecTaxCodeEffectiveDate") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' After ValidateControl accepts the tax code, the first tax-basis option is checked and both
    ''' options are enabled. Both branches of the mode test do the same thing.
    ''' </summary>
    Private Sub txtNewTaxCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNewTaxCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        If Not ValidateControl("txtNewTaxCode") Then
            Cancel = True
        Else
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                optNewTaxBasis(0).Checked = True
                optNewTaxBasis(1).Enabled = True
                optNewTaxBasis(0).Enabled = True
            Else
                optNewTaxBasis(0).Checked = True
                optNewTaxBasis(1).Enabled = True
                optNewTaxBasis(0).Enabled = True


            End If
        End If


        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' P11 tax edits mark the previous-employment section, but only while Populated is True.
    ''' </summary>
    Private Sub txtP11Tax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP11Tax.TextChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
        End If

    End Sub

    Private Sub txtP11Tax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP11Tax.Enter
        SelectText(txtP11Tax, 0)
    End Sub

    'UPGRADE_WARNING: Event txtP11Tax.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtP11Tax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP11Tax.KeyPress
        ' Filters keys with ValidDigit (False, True) and refuses a second decimal point. It has no
        ' guard on the number of decimal places.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        'UPGRADE_WARNING: Couldn't resolve default property of object P11Tax.KeyAscii. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        If txtP11Tax.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Reformats the tax figure to two decimals and resets P45CheckPassed, so an earlier check
    ''' result no longer stands after the value has been validated again. This handler never
    ''' cancels.
    ''' </summary>
    Private Sub txtP11Tax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP11Tax.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        FormatNumber_Renamed(txtP11Tax, 2)
        P45CheckPassed = False

        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' The reference belongs to the addition section, so it sets DirtyAddition along with Dirty,
    ''' with no Populated check.
    ''' </summary>
    Private Sub txtPayandBillRef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayandBillRef.TextChanged
        Dirty = True
        DirtyAddition = True
    End Sub

    Private Sub txtPayandBillRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayandBillRef.Enter
        SelectText(txtPayandBillRef, 0)
    End Sub

    ''' <summary>
    ''' Previous-employer reference edits mark the previous-employment section once Populated is
    ''' True.
    ''' </summary>
    Private Sub txtPrevPAYERef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrevPAYERef.TextChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
        End If
    End Sub

    ''' <summary>
    ''' Keys go through ValidAlphaNumeric (True, False), the same filter used for the tax codes.
    ''' </summary>
    Private Sub txtPrevPAYERef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrevPAYERef.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Changing the previous tax code also clears P45CheckPassed, just as validating the P11 tax
    ''' does.
    ''' </summary>
    Private Sub txtPrevTaxCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrevTaxCode.TextChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
            P45CheckPassed = False
        End If
    End Sub

    Private Sub txtPrevTaxCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrevTaxCode.Enter
        SelectText(txtPrevTaxCode, 2)
    End Sub

    ''' <summary>
    ''' Same alphanumeric filtering as the new tax code.
    ''' </summary>
    Private Sub txtPrevTaxCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrevTaxCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtPrevTaxCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPrevTaxCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Previous tax code rules are handled by ValidateControl.
        If Not ValidateControl("txtPrevTaxCode") Then
            Cancel = True

        End If
        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Password fields set only the general Dirty flag, with no section flag and no Populated
    ''' check.
    ''' </summary>
    Private Sub txtRetypePassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetypePassword.TextChanged
        Dirty = True
    End Sub

    Private Sub txtRetypePassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetypePassword.Enter
        SelectText(txtRetypePassword, 0)
    End Sub

    ''' <summary>
    ''' Same as the retyped password: only Dirty is set.
    ''' </summary>
    Private Sub txtEmailPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmailPassword.TextChanged
        Dirty = True
    End Sub

    Private Sub txtEmailPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmailPassword.Enter
        SelectText(txtEmailPassword, 0)
    End Sub

#End Region

End Class
