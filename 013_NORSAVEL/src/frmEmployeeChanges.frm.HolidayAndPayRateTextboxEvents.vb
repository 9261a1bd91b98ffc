' Key-press, validating, enter and text-changed handlers for the form's text boxes filter
' keystrokes, tidy values when focus leaves, and record which groups of data have been edited.
' KeyPress handlers run each character through ValidDigit or ValidAlphaNumeric; a returned 0 marks
' the key as handled so it never reaches the box. Validating handlers format the number first and
' then call ValidateControl by control name, so validation sees the formatted text. TextChanged
' handlers set Dirty together with a group flag (DirtyPayParam, DirtyAEO, DirtyStaticData,
' DirtyPayRate), usually only once Populated is set. The holiday pay percentage box also adds
' holiday and retention entries once it holds a positive value.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Textboxes"

    Private Sub txtEmployeeEMailAddress_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeeEMailAddress.Validating
        ' Cancel starts from the incoming value and is only ever set to True, so a cancellation
        ' already requested earlier in the chain is never cleared.
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtEmployeeEMailAddress") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Takes its arguments ByRef in the older key-press style and overwrites KeyAscii with the
    ''' ValidDigit result, passing True for both flags.
    ''' </summary>
    Private Sub txtEmployeeNI_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)

        KeyAscii = ValidDigit(KeyAscii, True, True)

    End Sub
    ''' <summary>
    ''' Filters each key through ValidAlphaNumeric; a refused key comes back as 0 and is swallowed.
    ''' </summary>
    Private Sub txtEmployeePostCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeePostCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
            Exit Sub
        End If
        ' Runs only for accepted keys: each one typed into the post code shows txtForiegnCountry
        ' in the display colour scheme.
        ShowControlColourTextBox(txtForiegnCountry, modEnums.qgControlTypeEnum.qgControlTypedisplay)
    End Sub
    Private Sub txtEmployeeValue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeValue.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' txtEmployeeValue is a control array; GetIndex finds which element raised the event from
        ' the sender.
        Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)

        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtEmployeeValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeeValue.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)

        ' Formatting to two decimals happens before ValidateControl so the rule check sees the
        ' formatted value, e.g. "5" becomes a two-place amount before it is tested.
        FormatNumber_Renamed(txtEmployeeValue(Index), 2)
        If Not ValidateControl("txtEmployeeValue") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Same digit filter as the employee NI handler, with both ValidDigit flags set to True.
    ''' </summary>
    Private Sub txtEmployerNI_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)

        KeyAscii = ValidDigit(KeyAscii, True, True)

    End Sub
    Private Sub txtEmployerValue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployerValue.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Uses the same control-array pattern as txtEmployeeValue: the index identifies the
        ' element, and the key passes through the digit filter with the first flag False.
        Dim Index As Short = txtEmployerValue.GetIndex(eventSender)

        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtEmployerValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployerValue.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtEmployerValue.GetIndex(eventSender)

        ' Formats the element that raised the event to two places, then validates the whole
        ' control array by name.
        FormatNumber_Renamed(txtEmployerValue(Index), 2)
        If Not ValidateControl("txtEmployerValue") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtForenames_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtForenames.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' A key is refused unless it is a letter (compared upper-cased), an apostrophe or a
        ' hyphen; codes 26 and below, such as Backspace (8), skip the test entirely.
        If InStr(1, "ABCDEFGHIJKLMNOQPRSTUVWXYZ" & "'" & "-", UCase(Chr(KeyAscii))) = 0 And KeyAscii > 26 Then
            ' A space is allowed only once the box holds something other than blanks, so a
            ' forename cannot begin with a space: in an empty box, pressing space sets KeyAscii to
            ' 0.
            If KeyAscii = 32 Then
                If Trim(txtForenames.Text) = "" Then
                    KeyAscii = 0
                End If
            Else
                KeyAscii = 0
            End If
        End If
        ' Writing back Chr(0) together with Handled = True is how every refused key in this file
        ' is dropped.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtForenames_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtForenames.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo Err_Renamed

        ' Only when inserting a new employee is the display name rebuilt as surname, comma, space,
        ' forenames; with surname "A" and forenames "B" txtEmployee becomes "A, B". Editing an
        ' existing record leaves it as it is.
        If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
            If txtSurname.Text <> "" Then
                txtEmployee.Text = txtSurname.Text & ", " & txtForenames.Text
            End If
        End If

        If Not ValidateControl("txtForenames") Then
            Cancel = True
        End If
Exit_Renamed:
        eventArgs.Cancel = Cancel
        Exit Sub
' Errors are relabelled with this handler's name when their source is the application's own, then
' raised again to the caller.
Err_Renamed:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtForenames_Validate"
            End If
            .Raise(VB.Err.Number, .Source, .Description)
        End With
        ' Raise leaves the handler, so this Resume is only a fall-back path to the exit label.
        Resume Exit_Renamed
    End Sub
    ''' <summary>
    ''' Uses the older ByRef key-press signature; the filtered code replaces KeyAscii.
    ''' </summary>
    Private Sub txtGrossPay_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = ValidDigit(KeyAscii, False, True)
    End Sub
    Private Sub txtHolidayAllowance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayAllowance.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' The digit filter runs first; the single-point test below then checks the key that
        ' survived it.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' This runs after the digit filter. While a point is already present, a second one is
        ' refused with a message.
        If txtHolidayAllowance.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHolidayAllowance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayAllowance.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Rounds the holiday allowance to one decimal place and never cancels the focus change.
        FormatNumber_Renamed(txtHolidayAllowance, 1)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtHolidayGPPer_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayGPPer.TextChanged
        On Error GoTo Err_Renamed

        ' Populated guards against the flags and the entry insertion firing while the form is
        ' being filled from stored data.
        If Populated Then
            Dirty = True
            DirtyPayParam = True

            ' The length test keeps CDbl away from an empty box, which would raise. Text that is
            ' not a number, such as a lone decimal point, is skipped as well. Only a value above zero
            ' inserts entries, so clearing the box or entering 0 leaves existing entries alone.
            If Len(txtHolidayGPPer.Text) > 0 AndAlso IsNumeric(txtHolidayGPPer.Text) Then
                If CDbl(txtHolidayGPPer.Text) > 0 Then
                    If chkSubcontractor.CheckState = CheckState.Checked Then 'This is an issue as the cal routine adjusts holiday pay erroneously
                        ' TextChanged fires for every keystroke, so each Check… call keeps a
                        ' repeated positive value from inserting the same entry twice.
                        If CheckForRetentionAddition() = False Then
                            ' For subcontractors both entries are ensured independently: a missing
                            ' holiday addition (flag True) and a missing retention labour
                            ' deduction are each inserted only if absent.
                            InsertHolidayAddition((True))
                        End If
                        If CheckForRetentionDeduction() = False Then
                            InsertRetentionLabourDeduction()
                        End If
                    Else
                        ' For everyone else only the holiday addition is ensured, inserted with
                        ' the flag False.
                        If CheckForHolidayAddition() = False Then
                            InsertHolidayAddition((False))
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub

' Errors are tagged with this handler's name when raised from the application's own code and
' passed on to the caller.
Err_Renamed:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtHolidayGPPer_Change"
            End If
            .Raise(VB.Err.Number, .Source, .Description)
        End With

    End Sub
    Private Sub txtHolidayGPPer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayGPPer.Enter
        ' Entering the box selects its text through SelectText, so typing replaces the old value.
        SelectText(txtHolidayGPPer, 0)
    End Sub
    Private Sub txtHolidayGPPer_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayGPPer.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Same filter and one-point rule as the holiday allowance box.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtHolidayGPPer.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHolidayGPPer_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayGPPer.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Two decimals here, unlike the one decimal used for the holiday allowance, before
        ' ValidateControl checks the value.
        FormatNumber_Renamed(txtHolidayGPPer, 2)
        If Not ValidateControl("txtHolidayGPPer") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtHolidayTaken_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayTaken.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Filters digits and allows at most one decimal point, showing a message when a second one
        ' is typed.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtHolidayTaken.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHolidayTaken_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayTaken.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Formats to two places; no rule check, and focus is never held.
        FormatNumber_Renamed(txtHolidayTaken, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtHolPayCredits_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCredits.TextChanged
        ' Marks the pay parameters as edited, but only after the form has finished loading.
        If Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub
    Private Sub txtHolPayCredits_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCredits.Enter
        SelectText(txtHolPayCredits, 0)
    End Sub
    Private Sub txtHolPayCredits_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolPayCredits.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Digit filter with the first flag False and the usual single-point rule.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtHolPayCredits.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHolPayCredits_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolPayCredits.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Formats to two decimal places only; focus is never held here.
        FormatNumber_Renamed(txtHolPayCredits, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtHolPayCreditsTD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCreditsTD.TextChanged
        If Populated Then
            Dirty = True
            ' Besides the pay-parameter flags, HolCreditsChanged records that the to-date credits
            ' were edited.
            HolCreditsChanged = True
            DirtyPayParam = True
        End If
    End Sub
    Private Sub txtHolPayCreditsTD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolPayCreditsTD.Enter
        SelectText(txtHolPayCreditsTD, 0)
    End Sub
    Private Sub txtHolPayCreditsTD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolPayCreditsTD.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Unlike txtHolPayCredits, the first ValidDigit flag is True for this box.
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtHolPayCreditsTD.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHolPayCreditsTD_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolPayCreditsTD.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Formats to two decimal places without any ValidateControl check.
        FormatNumber_Renamed(txtHolPayCreditsTD, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtIRPRNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Unlike most TextChanged handlers here, this sets the flags without checking Populated.
        Dirty = True
        DirtyPayParam = True
    End Sub
    Private Sub txtIRPRNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectText(txtIRPRNumber, 2)
    End Sub
    Private Sub txtIRPRNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Backspace is always allowed; every other character must pass CharacterSetG.
        If KeyAscii = System.Windows.Forms.Keys.Back Then
            '   allow the backspace key
        Else
            If Not CharacterSetG((Chr(KeyAscii))) Then
                KeyAscii = 0
            End If
        End If

        ' Only Handled is set; KeyChar is not rewritten, because an accepted key is passed through
        ' unchanged.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtIRPRNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Holds focus whenever ValidateControl rejects the reference number.
        If Not ValidateControl("txtIRPRNumber") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Older ByRef key-press signature; KeyAscii receives the digit-filtered code.
    ''' </summary>
    Private Sub txtLELtoET_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)

        KeyAscii = ValidDigit(KeyAscii, False, True)

    End Sub
    ''' <summary>
    ''' KeyAscii is replaced by the ValidDigit result.
    ''' </summary>
    Private Sub txtNetPay_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = ValidDigit(KeyAscii, False, True)
    End Sub
    Private Sub txtNINumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNINumber.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Letters and digits are filtered through ValidAlphaNumeric with both flags True; the
        ' format itself is checked in ValidateControl when focus leaves.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtNINumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNINumber.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtNINumber") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtNotes_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNotes.TextChanged
        ' Once notes are edited, the Escape key triggers cmdSave through CancelButton.
        CancelButton = cmdSave
        Dirty = True
        ' Notes count as static data rather than pay parameters.
        DirtyStaticData = True
    End Sub
    Private Sub txtNotes_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNotes.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Leaving the notes box makes Enter trigger cmdSave through AcceptButton.
        AcceptButton = cmdSave
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtP45GrossPay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45GrossPay.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Same digit filter and single-point rule as the other money boxes.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtP45GrossPay.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtP45GrossPay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45GrossPay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Formats to two decimals only; focus is never held here.
        FormatNumber_Renamed(txtP45GrossPay, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtP45TaxPaid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45TaxPaid.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Digit filter plus the usual single-point rule.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtP45TaxPaid.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtP45TaxPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45TaxPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' The value is formatted first so that both ValidateControl and the copy into txtP11Tax
        ' below use the two-place text.
        FormatNumber_Renamed(txtP45TaxPaid, 2)
        If Not ValidateControl("txtP45TaxPaid") Then
            Cancel = True
        End If
        ' The P11 tax copy is made even when validation has just failed.
        txtP11Tax.Text = txtP45TaxPaid.Text
        ' Only a real date that is not the empty-date placeholder is tested; if that leave date
        ' falls outside the current tax year, the P11 tax is zeroed instead of copied.
        If IsDate(mecPrevLeaveDate.Text) And mecPrevLeaveDate.Text <> DateEmpty() Then
            If Not IsDateWithinTaxYear((mstrCurrentTaxYear), CDate(mecPrevLeaveDate.Text)) Then
                txtP11Tax.Text = "0.00"
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPayRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim lngPosition As Long
        Dim strMessage As String

        On Error GoTo Err_Renamed

        ' ArithmeticCalcSetup takes first claim on the key; only when it returns False is the key
        ' filtered as a digit.
        If Not ArithmeticCalcSetup(txtPayRate, KeyAscii, "") Then
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If

        ' The test uses the key as originally typed, because KeyChar has not yet been rewritten
        ' from KeyAscii.
        If txtPayRate.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        ' Skipped when the whole text is selected, since the new key will replace it all.
        If txtPayRate.Text.Length <> txtPayRate.SelectionLength Then
            ' Control codes of 26 and below, such as Backspace, are never limited.
            If KeyAscii > 26 Then
                lngPosition = txtPayRate.Text.IndexOf(".")
                If txtPayRate.SelectionStart > lngPosition Then
                    If txtPayRate.SelectedText.Length = 0 Then
                        ' Two decimals already present means a trimmed length of point position +
                        ' 3; for "12.34" the point is at 2 and the length is 5, so a digit typed
                        ' after the point is refused. "0.00" is exempt.
                        If lngPosition > 0 And Trim(txtPayRate.Text).Length = lngPosition + 3 And txtPayRate.Text <> "0.00" Then
                            strMessage = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If
                    End If
                End If
            End If
        End If
        ' Jumps over the error block so the exit code runs on both paths.
        GoTo Exit_Renamed

Err_Renamed:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtPayRate_KeyPress"
            End If
            ' Errors here are shown to the user instead of being raised again, and control falls
            ' through to the exit label.
            DisplayErrorMessage(Err)
        End With

Exit_Renamed:
        ' The filtered key is applied here on the normal path and the error path alike; a 0 from
        ' the filters drops the key.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtPayRate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayRate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim blnLEOK As Boolean
        Dim strMessage As String

        On Error GoTo Err_Renamed

        ' The typed expression is evaluated before formatting, so the formatting and range check
        ' work on its result.
        blnLEOK = ArithmeticCalculation(txtPayRate, "")

        ' Salaried rates keep two decimals, and all others keep four.
        If chkSalaried.CheckState = CheckState.Checked Then
            FormatNumber_Renamed(txtPayRate, 2)
        Else
            FormatNumber_Renamed(txtPayRate, 4)
        End If

        ' Rates above the limit keep focus; SetRatePerHour runs only for a rate within it.
        If CDbl(txtPayRate.Text) > 999999999999.0# Then
            strMessage = "999999999999 is the maximum pay rate."
            DisplayValidationMessage(strMessage)
            Cancel = True
        Else
            SetRatePerHour()
        End If

        GoTo Exit_Renamed

' A failed conversion or calculation is reported here, and Cancel keeps whatever value it had
' before the error.
Err_Renamed:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtPayRate_Validate"
            End If
            DisplayErrorMessage(Err)
        End With

Exit_Renamed:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtProtectedEarnings_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtProtectedEarnings.TextChanged
        ' No Populated check, so loading text into the box also marks the attachment data as
        ' edited.
        Dirty = True
        DirtyAEO = True
    End Sub
    Private Sub txtProtectedEarnings_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtProtectedEarnings.Enter
        SelectText(txtProtectedEarnings, 0)
    End Sub
    Private Sub txtProtectedEarnings_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtProtectedEarnings.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String

        KeyAscii = ValidDigit(KeyAscii, False, True)
        ' The read-only warning is only a message; the key still goes through the filter, and the
        ' box itself rejects input while read-only.
        If txtProtectedEarnings.ReadOnly = True Then
            strMessage = "Decrementing balance AEO's can not be changed " & vbNewLine & "unless the employee is closed"
            DisplayValidationMessage(strMessage)
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtProtectedEarnings_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtProtectedEarnings.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim stxControl As System.Windows.Forms.TextBox

        ' An empty box is left empty rather than formatted.
        If Len(txtProtectedEarnings.Text) > 0 Then
            stxControl = txtProtectedEarnings
            FormatNumber_Renamed(stxControl, 2)
            txtProtectedEarnings = stxControl
        End If
        ' The tooltip repeats the full value, so text too long for the box can still be read.
        ToolTip1.SetToolTip((txtProtectedEarnings), txtProtectedEarnings.Text)
        If cboOrderType.Text = "DEO 2012 - Child Maintenance Payments" Or cboOrderType.Text = "DEA - Fixed Value" Or cboOrderType.Text = "DEA - Percentage" Or cboOrderType.Text = "DEA - Higher Rate Percentage" Then
            ' For these order types the value is a percentage, so formatted text longer than five
            ' characters is refused: "99.50" (5) passes, while "100.00" (6) holds focus.
            If txtProtectedEarnings.TextLength > 5 Then
                DisplayValidationMessage("Enter a percentage below 100%.")
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtRatePerHour_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRatePerHour.TextChanged
        ' Marks pay parameters and the pay rate as edited once loading is done.
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
        End If
    End Sub
    Private Sub txtRatePerHour_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRatePerHour.Enter
        SelectText(txtRatePerHour, 0)
    End Sub
    Private Sub txtRatePerHour_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRatePerHour.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim lngPosition As Long, strMessage As String

        On Error GoTo Err_Renamed

        ' The filtered key is written back at once and again in the exit block, so both paths
        ' agree.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        If txtRatePerHour.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        If txtRatePerHour.Text.Length <> txtPayRate.SelectionLength Then
            ' Control codes of 26 and below, such as Backspace, are never limited.
            If KeyAscii > 26 Then
                lngPosition = txtRatePerHour.Text.IndexOf(".")
                If txtRatePerHour.SelectedText.Length = 0 Then
                    If txtRatePerHour.SelectionStart > lngPosition Then
                        ' Four decimals already present means a trimmed length of point position +
                        ' 5; for "1.2345" the point is at 1 and the length is 6, so another digit
                        ' after the point is refused.
                        If lngPosition > 0 And Trim(txtRatePerHour.Text).Length = lngPosition + 5 And txtRatePerHour.Text <> "0.00" Then
                            strMessage = "Only 4 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If
                    End If
                End If
            End If
        End If
        ' Skips the error block and goes to the exit code, which applies the final key.
        GoTo Exit_Renamed

Err_Renamed:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtPayRate_KeyPress"
            End If
            ' Errors are displayed, not raised again, and the exit block still runs.
            DisplayErrorMessage(Err)
        End With

Exit_Renamed:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRatePerHour_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRatePerHour.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String

        ' Rounds to four places before the range check.
        FormatNumber_Renamed(txtRatePerHour, 4)
        ' Any rate above the maximum shows a message and keeps focus in the box.
        If CDbl(txtRatePerHour.Text) > 99999999 Then
            strMessage = "99999999 is the maximum rate per hour."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtReference_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReference.TextChanged
        ' Reference edits count as attachment data and are flagged without a Populated check.
        Dirty = True
        DirtyAEO = True
    End Sub
    Private Sub txtReference_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReference.Enter
        SelectText(txtReference, 0)
    End Sub
    Private Sub txtReference_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtReference.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Puts the whole reference in the tooltip; focus is never held here.
        ToolTip1.SetToolTip((txtReference), txtReference.Text)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Older ByRef key-press signature filtering digits into KeyAscii.
    ''' </summary>
    Private Sub txtRounding_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = ValidDigit(KeyAscii, False, True)
    End Sub
    Private Sub txtSAPPaid_Change()
        ' Sets only the general Dirty flag, with no group flag.
        Dirty = True
    End Sub
#End Region
End Class
