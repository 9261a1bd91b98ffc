' Filters keystrokes and tracks edits for the text boxes on the employee changes form. KeyPress
' handlers work on a Short KeyAscii, write it back as KeyChar and mark the event Handled when it
' is zero, so a zero code suppresses the key. Validating handlers reformat or check a field and
' set Cancel to keep focus when ValidateControl or a local rule fails. TextChanged and Change
' handlers raise the shared Dirty flag plus a category flag such as DirtyStaticData, DirtyPayParam
' or DirtyPension; several do so only once Populated is True. Errors are either re-raised with a
' renamed Source or shown through DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Private Methods"

#Region "Validating"

    ''''''''''SAPpaid''''''''''''''''
    'UPGRADE_WARNING: Event txtSAPPaid.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtSAPPaid_KeyPress(ByRef KeyAscii As Short)
        'Allow numeric digits and the Backspace key only
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    'UPGRADE_WARNING: Event txtSAPReclaimed.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtSAPReclaimed_Change()
        ' Dirty is set here with no Populated check, so a programmatic change marks the form dirty
        ' just as typing does.
        Dirty = True
    End Sub

    ''' <summary>
    ''' ValidDigit's return value replaces the ByRef KeyAscii, so the caller gets the filtered code
    ''' back; this handler and most others in this file pass the flags False, True, while
    ''' txtTotalNI_KeyPress passes True, True.
    ''' </summary>
    Private Sub txtSAPReclaimed_KeyPress(ByRef KeyAscii As Short)
        'Allow numeric digits and the Backspace key only
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub


    ''''''''''SMPpaid''''''''''''

    Private Sub txtSMPPaid_KeyPress(ByRef KeyAscii As Short)
        'Allow numeric digits and the Backspace key only
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    'UPGRADE_WARNING: Event txtSPPPaid.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtSPPPaid_Change()
        ' Like the SAP handlers, this sets only the general Dirty flag and no category flag.
        Dirty = True
    End Sub

    ''' <summary>
    ''' Same ValidDigit filter as the other statutory payment boxes; the result goes back to the
    ''' caller through the ByRef parameter.
    ''' </summary>
    Private Sub txtSPPPaid_KeyPress(ByRef KeyAscii As Short)
        'Allow numeric digits and the Backspace key only
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    'UPGRADE_WARNING: Event txtSPPReclaimed.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtSPPReclaimed_Change()
        ' Any change marks the form dirty, whether or not the form has been populated.
        Dirty = True
    End Sub

    ''' <summary>
    ''' Same digit filter as the other statutory payment boxes.
    ''' </summary>
    Private Sub txtSPPReclaimed_KeyPress(ByRef KeyAscii As Short)
        'Allow numeric digits and the Backspace key only
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub


#End Region
#Region "Validating"

    ''' <summary>
    ''' Refuses character code 22 in the retype box. The field is cleared and a message is shown
    ''' before the key is swallowed.
    ''' </summary>
    Private Sub txtRetypePassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' On code 22 the box is emptied first, so any partial text the user had typed is lost
        ' along with the refused key.
        If KeyAscii = 22 Then
            txtRetypePassword.Text = ""
            DisplayValidationMessage("You can not copy your password into this field.")
            KeyAscii = 0
        End If
        ' Writing back Chr(0) alone would not stop the key; Handled must also be set so the
        ' TextBox does not insert it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lets the staff number take letters, digits, a set of punctuation marks and control codes. A
    ''' space is allowed only after some non-blank text has been typed.
    ''' </summary>
    Private Sub txtStaffNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStaffNumber.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo txtStaffNumber_KeyPress_Error

        ' InStr returns 0 when the upper-cased character is not in the list. Codes of 26 and below
        ' skip the test, so control keys such as Backspace always pass. For example, "#" is not
        ' listed and is above 26, so it becomes 0. A space with the box empty or blank also
        ' becomes 0, but a space typed after "AB" is kept.
        If InStr(1, "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890~!@$%&()*+,-./:;<=>?[\]^_{}", UCase(VB.Chr(KeyAscii))) = 0 And KeyAscii > 26 Then
            If KeyAscii = 32 Then
                If Trim(txtStaffNumber.Text) = "" Then
                    KeyAscii = 0
                End If
            Else
                KeyAscii = 0
            End If
        End If

        ' Jumps over the error block so the normal path reaches the shared exit code that writes
        ' KeyChar back.
        GoTo txtStaffNumber_KeyPress_EXIT

txtStaffNumber_KeyPress_Error:

        ' The Source is renamed only when it is still "NORSAVEL"; the error is then re-raised to
        ' the caller rather than shown here.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateLUBanks"
            End If
            .Raise(.Number, .Source, .Description)
        End With

' Only the normal path gets here, because Raise leaves the method. Any code zeroed above is turned
' into a suppressed key.
txtStaffNumber_KeyPress_EXIT:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In insert mode the staff number is copied to txtStaffNo, and the field is then checked
    ''' through ValidateControl.
    ''' </summary>
    Private Sub txtStaffNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStaffNumber.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Only a non-empty staff number is copied; clearing the field in insert mode leaves
        ' txtStaffNo with its previous text.
        If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
            If txtStaffNumber.Text <> "" Then
                txtStaffNo.Text = txtStaffNumber.Text
            End If
        End If

        ' ValidateControl looks the field up by its control name, so the string must match the
        ' control's Name exactly.
        If Not ValidateControl("txtStaffNumber") Then
            Cancel = True
        End If
        ' Cancel started from eventArgs.Cancel, so a cancel set earlier is kept; this handler can
        ' only turn it on.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Limits standard hours to the ValidDigit set, a single decimal point and two digits after it.
    ''' A key refused by the later checks is suppressed through Handled, and KeyChar is left as
    ''' typed.
    ''' </summary>
    Private Sub txtStandardHours_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStandardHours.KeyPress
        Dim Msg As String 'error message
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim DecimalPosition, FieldLength As Long
        On Error GoTo txtStandardHours_KeyPress_Error

        'allow numeric digits only
        'only allow one decimal place to be entered
        'only allow two digits after the decimal place
        KeyAscii = ValidDigit(KeyAscii, False, True)
        ' KeyChar is written back straight away so the test below can compare the filtered
        ' character with ".".
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' The whole current text is searched for a point. For example, with "12.5" in the box a
        ' further "." shows the message and is suppressed.
        If txtStandardHours.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Msg = "Only one decimal place may be entered."
            DisplayValidationMessage(Msg)
            eventArgs.Handled = True
        End If

        ' When every character is selected, the key replaces the whole text, so the decimal-place
        ' checks are skipped. An empty box also meets this test (length 0 equals selection length
        ' 0), so the first key is never checked here.
        If txtStandardHours.Text.Length = txtStandardHours.SelectionLength Then
            'Select-all highlighted - return
        Else
            If KeyAscii > 26 Then   'Key other than Backspace pressed, was it in the highlighted text?
                DecimalPosition = txtStandardHours.Text.IndexOf(".")
                ' Only a caret to the right of the point is checked. With no point,
                ' DecimalPosition is -1, so this test always passes and the check below relies on
                ' DecimalPosition >= 0 instead. Example "12.50": the point is at index 2 and the
                ' length is 5 = 2 + 3, so a digit typed with the caret at 5 is refused, while a
                ' caret at 1 can still add a whole-number digit.
                If txtStandardHours.SelectionStart > DecimalPosition Then
                    'Keypress occurred to the right of the decimal point
                    If txtStandardHours.SelectedText.Length = 0 Then
                        'No text selected - Insertion caret
                        '2 decimal places exists and keypress was not in highlighted text
                        'Cannot enter further digits unless part of highlighted text
                        'Unless 0.00 was entered in which case disregard
                        If DecimalPosition >= 0 And _
                        txtStandardHours.Text.Trim.Length = DecimalPosition + 3 And _
                        txtStandardHours.Text <> "0.00" Then
                            ' Only a caret with nothing selected reaches this message; a digit
                            ' typed over selected decimals is allowed.
                            Msg = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(Msg)
                            eventArgs.Handled = True
                        End If
                    End If
                End If
            End If
        End If


        ' Skips the error block and goes to the common exit.
        GoTo txtStandardHours_KeyPress_EXIT

' Unlike most handlers in this file, the error is shown to the user and not re-raised, and
' execution then falls through to the exit code below.
txtStandardHours_KeyPress_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtPayRate_KeyPress"
            End If
            DisplayErrorMessage(Err)
        End With

' The exit only ever sets Handled to True, so a suppression made by the point or decimal checks
' above is never undone here.
txtStandardHours_KeyPress_EXIT:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' First reformats the hours to two decimals and recalculates the rate per hour, then refuses
    ''' values above 9999.
    ''' </summary>
    Private Sub txtStandardHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStandardHours.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Msg As String 'error message
        'check input
        FormatNumber_Renamed(txtStandardHours, 2)
        ' Rate per hour is recalculated before the range check and again if the value is accepted.
        SetRatePerHour()

        ' The bound is exclusive, so 9999 passes while 9999.01 or 10000 shows the message and
        ' keeps focus in the box.
        If CDbl(txtStandardHours.Text) > 9999 Then
            Msg = "9999 is the maximum number of hours."
            DisplayValidationMessage(Msg)
            Cancel = True
        Else
            'make sure rateperhour not dividing by 0
            SetRatePerHour()
        End If

        ' A value that is too large leaves Cancel True, so focus stays until the hours are brought
        ' within range.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Allows letters, apostrophe, hyphen and control codes. A space is allowed only after some
    ''' non-blank text has been typed.
    ''' </summary>
    Private Sub txtSurname_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSurname.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        'allow alphabetic characters and the Backspace key only
        If InStr(1, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-", UCase(VB.Chr(KeyAscii))) = 0 And KeyAscii > 26 Then
            If KeyAscii = 32 Then
                If Trim(txtSurname.Text) = "" Then
                    KeyAscii = 0
                End If
            Else
                KeyAscii = 0
            End If
        End If
        ' A second pass zeroes any character that IsNumeric accepts, applied after the list test
        ' above.
        If IsNumeric(Chr(KeyAscii)) = True Then
            KeyAscii = 0
        End If

        ' A zero code is written back and marked Handled so the surname box never receives it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In insert mode, builds the display name in txtEmployee from surname and forenames, then
    ''' validates the surname.
    ''' </summary>
    Private Sub txtSurname_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSurname.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The display name is rebuilt only when inserting; in other modes txtEmployee keeps its
        ' loaded value.
        If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
            txtEmployee.Text = txtSurname.Text
            ' For example, surname "Smith" and forenames "Jo" give "Smith, Jo", and an empty
            ' forenames box gives just "Smith".
            If txtForenames.Text <> "" Then
                txtEmployee.Text = txtSurname.Text & ", " & txtForenames.Text
            Else
                txtEmployee.Text = txtSurname.Text
            End If
        End If

        ' A failed ValidateControl keeps focus in the surname box.
        If Not ValidateControl("txtSurname") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtTaxCode_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxCode.BackColorChanged

    End Sub

    ''' <summary>
    ''' Passes only what ValidAlphaNumeric allows, with the flags True, False, and suppresses
    ''' anything it turns into 0.
    ''' </summary>
    Private Sub txtTaxCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxCode.KeyPress
        ' The error handler is set before Asc runs, so a failure in the conversion also reaches
        ' the re-raise block.
        On Error GoTo txtTaxCode_KeyPress_Error
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Shows a trace message box only when a directory of this name exists relative to the
        ' current working directory; the same test appears in the other tax code handlers.
        If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("Keypress")

        'allow alphanumeric characters or Backspace key only
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
        ' A zero code from ValidAlphaNumeric is suppressed through Handled.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' Exit Sub stops the normal path from running into the error block.
        Exit Sub

' The Source is renamed only when it is still "NORSAVEL", and the error is passed on to the
' caller.
txtTaxCode_KeyPress_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtTaxCode_KeyPress"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' Pressing F2 in the tax code box fills it from GetTaxCode for the current tax year and then
    ''' selects the text.
    ''' </summary>
    Private Sub txtTaxCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTaxCode.KeyUp
        On Error GoTo txtTaxCode_KeyUp_Error
        Dim KeyAscii As Short = eventArgs.KeyCode
        ' Modifier keys sit in the high word of KeyData, so integer division by &H10000 moves them
        ' down. For example, Shift+F2 gives 1 and Ctrl+F2 gives 2.
        Dim ShiftDown As Short = eventArgs.KeyData \ &H10000

        If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("Keyup")

        ' Only KeyCode is compared, so F2 with Shift, Ctrl or Alt held also fills the code.
        If KeyAscii = 113 Then        'F2
            ' The tax year is taken as the first four characters of the MDI form's tax year combo
            ' text. Setting Text here fires TextChanged, which marks the form dirty once it is
            ' populated.
            txtTaxCode.Text = GetTaxCode(LeftString(frmMDI.cboTaxYear.Text, 4))
            SelectText(txtTaxCode, 0)
        End If

        ' Exit Sub keeps the normal path out of the error block.
        Exit Sub

txtTaxCode_KeyUp_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtTaxCode_KeyUp"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' Validates the tax code, enables the tax basis options, and handles codes that start with
    ''' "CT" or "LTD" by forcing the NI letter to exempt after the user confirms.
    ''' </summary>
    Private Sub txtTaxCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo txtTaxCode_Validating_Error

        If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("ValidateControl")

        ' A failed ValidateControl cancels at once and skips the tax basis and NI letter handling.
        If Not ValidateControl("txtTaxCode") Then
            Cancel = True
        Else
            ' In either mode both optTaxBasis options are enabled.
            If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
                If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("D0")
                optTaxBasis(1).Enabled = True
                optTaxBasis(0).Enabled = True
            Else
                optTaxBasis(1).Enabled = True
                optTaxBasis(0).Enabled = True
            End If
            If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("CT")
            ' The prefix test is case-sensitive. The current NI letter and its Enabled state are
            ' saved before being overwritten, so a "No" answer can put them back.
            If LeftString(txtTaxCode.Text, 2) = "CT" Or LeftString(txtTaxCode.Text, 3) = "LTD" Then
                Dim PrevNICodeLetter As String = cboNICodeLetter.Text
                Dim PrevNICodeLetterEnabled As Boolean = cboNICodeLetter.Enabled
                cboNICodeLetter.Text = "X - Exempt from National Insurance"
                cboNICodeLetter.Enabled = False
                ' The prompt appears only when the entered code differs from the employee's stored
                ' CurTaxCode. Re-entering the stored code forces the exempt letter without asking.
                If txtTaxCode.Text <> gobjGlobalData.CurrentEmployee.CurTaxCode Then
                    Dim MsgResult As Integer
                    MsgResult = MsgBox("Are you sure you want to change the tax code from " & gobjGlobalData.CurrentEmployee.CurTaxCode & " to " & txtTaxCode.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
                    ' On "No" the stored code is restored. That assignment fires TextChanged
                    ' again, which sets Dirty when Populated, even though the code is back to its
                    ' stored value.
                    If MsgResult = MsgBoxResult.No Then
                        txtTaxCode.Text = gobjGlobalData.CurrentEmployee.CurTaxCode
                        cboNICodeLetter.Text = PrevNICodeLetter
                        cboNICodeLetter.Enabled = PrevNICodeLetterEnabled
                    End If
                End If
            End If
        End If

        ' Jumps over the error block to the exit that copies Cancel back.
        GoTo txtTaxCode_Validating_EXIT

' The error is re-raised, so the Cancel copy at the exit is skipped on this path.
txtTaxCode_Validating_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtTaxCode_Validating"
            End If
            .Raise(.Number, .Source, .Description)
        End With

' Only the normal path copies Cancel back to the event.
txtTaxCode_Validating_EXIT:
        eventArgs.Cancel = Cancel
    End Sub

#End Region

    ''' <summary>
    ''' Same digit filter as the other amount boxes, returned through the ByRef parameter.
    ''' </summary>
    Private Sub txtTaxCredits_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub

    ''' <summary>
    ''' Any change to taxable gross marks the form dirty, with no Populated check.
    ''' </summary>
    Private Sub txtTaxGrs_Change()
        Dirty = True
    End Sub

    ''' <summary>
    ''' Same digit filter with the flags False, True.
    ''' </summary>
    Private Sub txtTaxGrs_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    ''' <summary>
    ''' Same digit filter with the flags False, True.
    ''' </summary>
    Private Sub txtTaxPaid_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    'UPGRADE_WARNING: Event txtTCAwardValue.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtTCAwardValue_Change()
        ' The award value sets both the general flag and DirtyTaxCredit on every change.
        Dirty = True
        DirtyTaxCredit = True
    End Sub
    Private Sub txtTCAwardValue_GotFocus()
    End Sub
    ''' <summary>
    ''' Counts as static data and sets its flags even when the text is filled in by code.
    ''' </summary>
    Private Sub txtBSocRoleNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBSocRoleNumber.TextChanged

        Dirty = True
        DirtyStaticData = True

    End Sub

    ''' <summary>
    ''' The Enter handlers call SelectText with a second argument of 0, except e-mail (1) and NI
    ''' number and tax code (2).
    ''' </summary>
    Private Sub txtBSocRoleNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBSocRoleNumber.Enter
        SelectText(txtBSocRoleNumber, 0)
    End Sub
    ''' <summary>
    ''' Same digit filter as the other amount boxes.
    ''' </summary>
    Private Sub txtTCAwardValue_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    Private Sub txtTCAwardValue_Validate(ByRef Cancel As Boolean)

    End Sub
    Private Sub txtTCDailyRate_Change()

    End Sub
    Private Sub txtTCDailyRate_GotFocus()
    End Sub

    ''' <summary>
    ''' Deduction amount edits set DirtyDeduction on every change, with no Populated check.
    ''' </summary>
    Private Sub txtDeductionAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionAmount.TextChanged
        Dirty = True
        DirtyDeduction = True
    End Sub

    Private Sub txtDeductionAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionAmount.Enter
        SelectText(txtDeductionAmount, 0)
    End Sub

    ''' <summary>
    ''' Shares DirtyDeduction with the deduction amount box, so a change in either marks the
    ''' deduction as changed.
    ''' </summary>
    Private Sub txtDeductionStartingAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionStartingAmount.TextChanged
        Dirty = True
        DirtyDeduction = True
    End Sub

    Private Sub txtDeductionStartingAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionStartingAmount.Enter
        SelectText(txtDeductionStartingAmount, 0)
    End Sub
    Private Sub txtEmployeeAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeAddress.TextChanged
        ' All address lines belong to one control array and share one pair of flags; the index is
        ' read but does not affect which flag is set.
        Dim Index As Short = txtEmployeeAddress.GetIndex(eventSender)
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtEmployeeAddress_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeAddress.Enter
        ' The index picks the element of the array that got focus, so only that address line has
        ' its text selected.
        Dim Index As Short = txtEmployeeAddress.GetIndex(eventSender)
        SelectText(txtEmployeeAddress(Index), 0)
    End Sub

    Private Sub txtEmployeeEMailAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeEMailAddress.TextChanged
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtEmployeeEMailAddress_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeEMailAddress.Enter
        ' The e-mail box passes 1 as SelectText's second argument, unlike the 0 used by most boxes
        ' here.
        SelectText(txtEmployeeEMailAddress, 1)
    End Sub
    'UPGRADE_WARNING: Event txtEmployeeNI.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtEmployeeNI_Change(ByRef Index As Short)
        ' NI figures mark the form dirty only after population, so loading them does not count as
        ' an edit.
        If Populated Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' The postcode is static data, flagged on every change.
    ''' </summary>
    Private Sub txtEmployeePostCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeePostCode.TextChanged
        DirtyStaticData = True
        Dirty = True

    End Sub
    Private Sub txtEmployeePostCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeePostCode.Enter
        SelectText(txtEmployeePostCode, 0)
    End Sub

    ''' <summary>
    ''' Dirty is set on every change, but DirtyPension only once the form is populated.
    ''' </summary>
    Private Sub txtEmployeeValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeValue.TextChanged
        Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)

        Dirty = True

        If Populated Then
            DirtyPension = True
        End If

    End Sub

    ''' <summary>
    ''' The length limit is reset each time the box gets focus: 5 characters when the percentage box
    ''' is checked, 8 otherwise. Toggling the checkbox takes effect the next time the box is
    ''' entered.
    ''' </summary>
    Private Sub txtEmployeeValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeValue.Enter
        Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)
        If chkEmployeePercentage(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            txtEmployeeValue(Index).MaxLength = 5
        Else
            txtEmployeeValue(Index).MaxLength = 8
        End If
        SelectText(txtEmployeeValue(Index), 0)
    End Sub

    'UPGRADE_WARNING: Event txtEmployerNI.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtEmployerNI_Change(ByRef Index As Short)
        ' Same Populated gate as the employee NI handler, and it sets the same DirtyEmpBFNI flag.
        If Populated Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the employee value handler: Dirty always, DirtyPension only after population.
    ''' </summary>
    Private Sub txtEmployerValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployerValue.TextChanged
        Dim Index As Short = txtEmployerValue.GetIndex(eventSender)

        Dirty = True

        If Populated Then
            DirtyPension = True
        End If

    End Sub

    ''' <summary>
    ''' Same limits as the employee value box: 5 characters for a percentage, 8 otherwise, keyed on
    ''' the matching employer checkbox.
    ''' </summary>
    Private Sub txtEmployerValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployerValue.Enter
        Dim Index As Short = txtEmployerValue.GetIndex(eventSender)
        If chkEmployerPercentage(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            txtEmployerValue(Index).MaxLength = 5
        Else
            txtEmployerValue(Index).MaxLength = 8
        End If
        SelectText(txtEmployerValue(Index), 0)
    End Sub


    ''' <summary>
    ''' Forenames count as static data. In insert mode the display name is built from them only when
    ''' the surname is validated.
    ''' </summary>
    Private Sub txtForenames_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.TextChanged
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtForenames_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.Enter
        SelectText(txtForenames, 0)
    End Sub
    ''' <summary>
    ''' Gross pay edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtGrossPay_Change()

        Dirty = True

    End Sub

    ''' <summary>
    ''' Holiday allowance edits also raise HolDaysChanged; holiday taken below sets only Dirty.
    ''' </summary>
    Private Sub txtHolidayAllowance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayAllowance.TextChanged
        Dirty = True

        HolDaysChanged = True

    End Sub

    Private Sub txtHolidayAllowance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayAllowance.Enter
        SelectText(txtHolidayAllowance, 0)
    End Sub

    ''' <summary>
    ''' Unlike the allowance, this does not set HolDaysChanged.
    ''' </summary>
    Private Sub txtHolidayTaken_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayTaken.TextChanged
        Dirty = True

    End Sub

    Private Sub txtHolidayTaken_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayTaken.Enter
        SelectText(txtHolidayTaken, 0)
    End Sub

    Private Sub txtEmployeeHomePhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeHomePhoneNumber.KeyPress

    End Sub
    ''' <summary>
    ''' The phone number is static data, flagged on every change.
    ''' </summary>
    Private Sub txtEmployeeHomePhoneNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeHomePhoneNumber.TextChanged
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtEmployeeHomePhoneNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeHomePhoneNumber.Enter
        SelectText(txtEmployeeHomePhoneNumber, 0)
    End Sub

    'UPGRADE_WARNING: Event txtLELtoET.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtLELtoET_Change(ByRef Index As Short)
        ' Gated on Populated like the other NI figures, and it feeds the same DirtyEmpBFNI flag.
        If Populated Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' Net pay edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtNetPay_Change()
        Dirty = True
    End Sub

    ''' <summary>
    ''' The NI number is static data and is flagged on every change.
    ''' </summary>
    Private Sub txtNINumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINumber.TextChanged
        Dirty = True

        DirtyStaticData = True
    End Sub

    Private Sub txtNINumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINumber.Enter
        ' Passes 2 as SelectText's second argument, the same value the tax code box uses.
        SelectText(txtNINumber, 2)
    End Sub

    ''' <summary>
    ''' After population, a pay rate change flags pay parameters and the pay rate and calls
    ''' ClearArithmeticText on the box.
    ''' </summary>
    Private Sub txtPayRate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayRate.TextChanged
        'Change event occurs when Text property is updated either through programaticaly setting the Text property or
        'user textbox input
        On Error GoTo Change_Error

        'Only mark as dirty the form if the change is due to the setting of the text property via code i.e. The form has
        'been populated
        If Populated Then
            ' DirtyPayRate is also set by the standard hours box, so either field can trigger the
            ' pay rate handling that reads it.
            Dirty = True
            DirtyPayParam = True
            ClearArithmeticText(txtPayRate)
            DirtyPayRate = True
        End If
        Exit Sub

' The error is shown rather than re-raised, so a failure here does not stop the text change.
Change_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtPayRate_Change"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub txtPayRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayRate.Enter
        SelectText(txtPayRate, 0)
    End Sub

    ''' <summary>
    ''' After population, a P45 gross pay change flags pay parameters, P45 data and previous
    ''' employment, and clears P45CheckPassed.
    ''' </summary>
    Private Sub txtP45GrossPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45GrossPay.TextChanged
        'Gross pay
        'Form populated flag marks that this control is being updated programatically - set these flags here
        'If user key input then dirty flags will be set OnValidate()
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyP45 = True
            DirtyPrevEmp = True
            ' Clearing this flag means any earlier passed P45 check no longer counts after the
            ' figure changes.
            P45CheckPassed = False
        End If

    End Sub

    Private Sub txtP45GrossPay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45GrossPay.Enter
        SelectText(txtP45GrossPay, 0)
    End Sub

    ''' <summary>
    ''' Sets the same flags as P45 gross pay, so a change to either figure clears P45CheckPassed.
    ''' </summary>
    Private Sub txtP45TaxPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45TaxPaid.TextChanged
        'Tax Paid
        'Form populated flag marks that this control is being updated programatically - set these flags here
        'If user key input then dirty flags will be set OnValidate
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyP45 = True
            DirtyPrevEmp = True
            P45CheckPassed = False
        End If


    End Sub

    Private Sub txtP45TaxPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45TaxPaid.Enter
        SelectText(txtP45TaxPaid, 0)
    End Sub

    ''' <summary>
    ''' Rounding edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtRounding_Change()
        Dirty = True
    End Sub

    ''' <summary>
    ''' The salutation is static data, flagged on every change.
    ''' </summary>
    Private Sub txtSalutation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSalutation.TextChanged
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtSalutation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSalutation.Enter
        SelectText(txtSalutation, 0)
    End Sub

    ''' <summary>
    ''' As with the pension values, Dirty is set always and DirtyPension only after population.
    ''' </summary>
    Private Sub txtSchemeReference_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchemeReference.TextChanged
        Dim Index As Short = txtSchemeReference.GetIndex(eventSender)

        Dirty = True

        If Populated Then
            DirtyPension = True
        End If

    End Sub

    ''' <summary>
    ''' The index picks which scheme reference in the array has its text selected.
    ''' </summary>
    Private Sub txtSchemeReference_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchemeReference.Enter
        Dim Index As Short = txtSchemeReference.GetIndex(eventSender)
        SelectText(txtSchemeReference(Index), 0)
    End Sub

    ''' <summary>
    ''' SMP paid edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtSMPPaid_Change()
        Dirty = True

    End Sub

    ''' <summary>
    ''' SMP reclaimed edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtSMPReclaimed_Change()
        Dirty = True

    End Sub

    ''' <summary>
    ''' SSP edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtSSP_Change()

        Dirty = True

    End Sub

    ''' <summary>
    ''' Flags static data on every keystroke. In insert mode the copy to txtStaffNo happens later,
    ''' during Validating.
    ''' </summary>
    Private Sub txtStaffNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaffNumber.TextChanged
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtStaffNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaffNumber.Enter
        SelectText(txtStaffNumber, 0)
    End Sub

    ''' <summary>
    ''' Standard hours edits count only after population. They set the same DirtyPayRate flag as the
    ''' pay rate box, so rate-per-hour data is marked for saving.
    ''' </summary>
    Private Sub txtStandardHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardHours.TextChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
        End If
    End Sub

    Private Sub txtStandardHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardHours.Enter
        SelectText(txtStandardHours, 0)
    End Sub

    ''' <summary>
    ''' Student loan edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtStudentLoan_Change()
        Dirty = True

    End Sub

    ''' <summary>
    ''' Flagged on every change. The insert-mode display name is rebuilt only when the surname is
    ''' validated, not here.
    ''' </summary>
    Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
        Dirty = True

        DirtyStaticData = True

    End Sub

    Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
        SelectText(txtSurname, 0)
    End Sub
    '                UPGRADE_WARNING: Event txtTaxCode.Change may fire when form is initialized. Click
    '                For more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtTaxCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxCode.TextChanged
        ' Errors are re-raised with a renamed Source, as in the other tax code handlers.
        On Error GoTo txtTaxCode_TextChanged_Error

        ' The flags are gated on Populated, so loading the tax code does not mark the form dirty.
        ' The F2 fill and the "No" revert do mark it once the form is populated.
        If Populated Then
            If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("Set dirty flag")
            Dirty = True
            DirtyPayParam = True
        End If

        Exit Sub

txtTaxCode_TextChanged_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtTaxCode_TextChanged"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' Selects the tax code text on entry, passing 2 as the second argument, and re-raises any
    ''' error.
    ''' </summary>
    Private Sub txtTaxCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxCode.Enter
        On Error GoTo txtTaxCode_Enter_Error

        If IO.Directory.Exists("QTAC DEV MSG") Then MsgBox("select text")
        SelectText(txtTaxCode, 2)

        Exit Sub

txtTaxCode_Enter_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtTaxCode_Enter"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub
    ''' <summary>
    ''' Tax credit edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtTaxCredits_Change()

        Dirty = True

    End Sub
    ''' <summary>
    ''' Tax paid edits set only the general Dirty flag.
    ''' </summary>
    Private Sub txtTaxPaid_Change()

        Dirty = True

    End Sub
    ''' <summary>
    ''' Same digit filter as the other amount boxes.
    ''' </summary>
    Private Sub txtTCDailyRate_KeyPress(ByRef KeyAscii As Short)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
    End Sub
    Private Sub txtTCDailyRate_Validate(ByRef Cancel As Boolean)
    End Sub
    'UPGRADE_WARNING: Event txtTotalNI.Change may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtTotalNI_Change(ByRef Index As Short)
        ' Total NI shares the Populated gate and the DirtyEmpBFNI flag with the other NI figures.
        If Populated Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' The only handler here that passes True as ValidDigit's first flag; the Index argument does
    ''' not affect the filter.
    ''' </summary>
    Private Sub txtTotalNI_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, True, True)
    End Sub

#End Region

End Class
