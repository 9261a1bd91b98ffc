' Event handlers for the company defaults form: the general-ledger code format list, the category
' and length boxes, the company GL code, the weekly, two-weekly, four-weekly and monthly pay
' period end and payslip date fields, the day number and the rounding field. Most handlers select
' text on entry, set the shared Dirty flag on any text change and pass the field's name to
' ValidateControl when it is left; a False result cancels Validating, so focus stays in the field.
' The list selection and the category length box both cap txtCompanyGLCode.MaxLength when the
' category is Company. Leaving the day number rewrites both monthly date fields.
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 

    ''' <summary>
    ''' Splits the selected list row into a category name (the row text through LeftString with 11)
    ''' and a length (everything after the first tab). Example: row "Company" padded to 11
    ''' characters, then a tab, then "4", gives category "Company", length "4" and a company GL code
    ''' limit of 4 characters.
    ''' </summary>
    Private Sub lstGLCodeFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGLCodeFormat.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim intPos As Integer
        Dim strLine As String

        ' SelectedIndex is -1 when no row is selected, so nothing is read or changed.
        If lstGLCodeFormat.SelectedIndex >= 0 Then

            strLine = GetItemStringNET(lstGLCodeFormat, lstGLCodeFormat.SelectedIndex)

            txtCategory.Text = LeftString(strLine, 11)

            ' InStr is 1-based and returns 0 when the row has no tab; the length box then keeps
            ' its previous value, and that value is what the Company check below uses.
            intPos = InStr(1, strLine, vbTab)

            If intPos > 0 Then
                txtCategoryLength.Text = Mid(strLine, intPos + 1)
            End If

            ' Writing txtCategory and txtCategoryLength above fires their TextChanged handlers, so
            ' choosing a row sets Dirty and runs UpdateGLCodeFormatLength before this check.
            If txtCategoryLength.Text <> "" Then

                If Trim(txtCategory.Text) = "Company" Then
                    ' CInt raises an error on non-numeric length text, which is reported through
                    ' PROC_ERR.
                    txtCompanyGLCode.MaxLength = CInt(txtCategoryLength.Text)
                End If

            End If

        End If

	PROC_EXIT: 
        Exit Sub

PROC_ERR:
        ' Only errors whose source is NORSAVEL, in any case, get this handler's label; errors from
        ' other sources keep their own.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDefaultCompany.lstGLCodeFormat_Click"
        End If
        DisplayErrorMessage(Err)
        ' Resume clears the error state and leaves through PROC_EXIT.
        Resume PROC_EXIT

    End Sub

    Private Sub mecFourWeekPayPeriodEnd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecFourWeekPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecFourWeekPayPeriodEnd, 0)
    End Sub


    ''' <summary>
    ''' Also fires when code assigns Text, for example from txtDayNumber_Validating, so programmatic
    ''' updates mark the form dirty too.
    ''' </summary>
    Private Sub mecFourWeekPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFourWeekPayPeriodEnd.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    ''' <summary>
    ''' Starts from the incoming Cancel value and only ever sets it to True, so an earlier
    ''' cancellation is never cleared; ValidateControl looks the field up by this name, so a renamed
    ''' control needs a matching string.
    ''' </summary>
    Private Sub mecFourWeekPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFourWeekPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecFourWeekPayPeriodEnd") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub mecFourWeekPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecFourWeekPayslipDate.GotFocus
        SelectMaskedEditText(mecFourWeekPayslipDate, 0)
    End Sub


    Private Sub mecFourWeekPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFourWeekPayslipDate.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub mecFourWeekPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFourWeekPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecFourWeekPayslipDate") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecMonthPayPeriodEnd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecMonthPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecMonthPayPeriodEnd, 0)
    End Sub


    Private Sub mecMonthPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecMonthPayPeriodEnd.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    ''' <summary>
    ''' Unlike the other date fields, this one is checked by CheckPayPeriodEndDate with "1" and the
    ''' text reformatted as dd/MM/yyyy, not by ValidateControl.
    ''' </summary>
    Private Sub mecMonthPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecMonthPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo PROC_ERR

        If CheckPayPeriodEndDate("1", FormatString(mecMonthPayPeriodEnd.Text, "dd/MM/yyyy")) Then
            PopulateCurrentMonthDetails()
            ' A passing date clears any earlier cancellation, so focus can leave even if Cancel
            ' arrived True.
            Cancel = 0
        Else
            ' A rejected date is replaced by 30 April of the year taken from the first four
            ' characters of gobjGlobalData.TaxYear, and focus stays in the field.
            mecMonthPayPeriodEnd.Text = FormatString("30/04/" & LeftString(gobjGlobalData.TaxYear, 4), DateFormat)
            Cancel = 1
        End If

	PROC_EXIT: 
        ' Reached on both branches and after an error, because PROC_ERR resumes here; after an
        ' error Cancel keeps whatever value it had at that moment.
        eventArgs.Cancel = Cancel
        Exit Sub

PROC_ERR: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDefaultCompany.cmdMonths_Click"
        End If

        DisplayErrorMessage(Err)
        Resume PROC_EXIT
    End Sub


    Private Sub mecMonthPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecMonthPayslipDate.GotFocus
        SelectMaskedEditText(mecMonthPayslipDate, 0)
    End Sub


    Private Sub mecMonthPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecMonthPayslipDate.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub mecMonthPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecMonthPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecMonthPayslipDate") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecTwoWeekPayPeriodEnd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecTwoWeekPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecTwoWeekPayPeriodEnd, 0)
    End Sub


    Private Sub mecTwoWeekPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTwoWeekPayPeriodEnd.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub mecTwoWeekPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecTwoWeekPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecTwoWeekPayPeriodEnd") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub mecTwoWeekPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecTwoWeekPayslipDate.GotFocus
        SelectMaskedEditText(mecTwoWeekPayslipDate, 0)
    End Sub


    Private Sub mecTwoWeekPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTwoWeekPayslipDate.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub mecTwoWeekPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecTwoWeekPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecTwoWeekPayslipDate") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub mecWeekPayPeriodEnd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecWeekPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecWeekPayPeriodEnd, 0)
    End Sub


    Private Sub mecWeekPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecWeekPayPeriodEnd.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub mecWeekPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecWeekPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecWeekPayPeriodEnd") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecWeekPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecWeekPayslipDate.GotFocus
        SelectMaskedEditText(mecWeekPayslipDate, 0)
    End Sub


    Private Sub mecWeekPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecWeekPayslipDate.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub mecWeekPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecWeekPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecWeekPayslipDate") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the option losing its check as well as the one gaining it; testing
    ''' Checked makes one user choice handled once.
    ''' </summary>
    Private Sub optSchemeType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSchemeType.CheckedChanged

        If eventSender.Checked Then
            Dim Index As Short = optSchemeType.GetIndex(eventSender)

            'set the dirty flag
            Dirty = True
        End If
    End Sub
    Private Sub txtCategory_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCategory.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    ''' <summary>
    ''' Recomputes the format length on every keystroke, not only when the field is left.
    ''' </summary>
    Private Sub txtCategoryLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCategoryLength.TextChanged
        UpdateGLCodeFormatLength()

        'set the dirty flag
        Dirty = True
    End Sub

    Private Sub txtCategoryLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCategoryLength.Enter
        SelectText(txtCategoryLength, 0)
    End Sub


    Private Sub txtCategoryLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCategoryLength.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo PROC_ERR

        ' A failed check cancels and skips the update and MaxLength change below.
        If ValidateControl("txtCategoryLength") = False Then
            Cancel = 1
            GoTo PROC_EXIT
        End If

        UpdateGLCodeFormatLength()

        If txtCategoryLength.Text <> "" Then

            ' Repeats the list handler's rule, so typing a new length for the Company row also
            ' caps the company GL code.
            If Trim(txtCategory.Text) = "Company" Then
                ' A non-numeric or oversized value makes CInt raise an error; PROC_ERR shows it
                ' and Cancel stays as it was.
                txtCompanyGLCode.MaxLength = CInt(txtCategoryLength.Text)
            End If

        End If

	PROC_EXIT: 
        eventArgs.Cancel = Cancel
        Exit Sub

PROC_ERR: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDefaultCompany.txtCategoryLength_Validate"
        End If
        DisplayErrorMessage(Err)
        Resume PROC_EXIT
    End Sub


    Private Sub txtCompanyGLCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyGLCode.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub txtCompanyGLCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyGLCode.Enter
        SelectText(txtCompanyGLCode, 0)
    End Sub


    ''' <summary>
    ''' ValidDigit returns the key code to keep or 0 to drop; Handled suppresses a 0, so rejected
    ''' keys never reach the box.
    ''' </summary>
    Private Sub txtCompanyGLCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyGLCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub


    ''' <summary>
    ''' Always pads the code through PadCompanyGLCode and never cancels, so this field can always be
    ''' left.
    ''' </summary>
    Private Sub txtCompanyGLCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCompanyGLCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        PadCompanyGLCode()
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtDayNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDayNumber.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    ''' <summary>
    ''' Clamps the day to 30 and pads it to two digits before building the monthly dates. Example:
    ''' "45" becomes "30"; "7" becomes "07", so both monthly fields read 07, separator, 04,
    ''' separator and the four-character year. Val gives 0 for non-numeric text, so such text passes
    ''' unchanged, and empty text is not padded.
    ''' </summary>
    Private Sub txtDayNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDayNumber.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Val(txtDayNumber.Text) > 30 Then txtDayNumber.Text = "30"

        If Len(txtDayNumber.Text) = 1 Then txtDayNumber.Text = "0" & txtDayNumber.Text
        ' Setting these texts fires their TextChanged handlers (Dirty) but not their Validating
        ' handlers, so CheckPayPeriodEndDate does not run until the monthly period end field
        ' itself is left.
        mecMonthPayslipDate.Text = txtDayNumber.Text & DateSeparator & "04" & DateSeparator & LeftString(gobjGlobalData.TaxYear, 4)
        mecMonthPayPeriodEnd.Text = txtDayNumber.Text & DateSeparator & "04" & DateSeparator & LeftString(gobjGlobalData.TaxYear, 4)

        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtRounding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRounding.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


    Private Sub txtRounding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRounding.Enter
        SelectText(txtRounding, 0)
    End Sub


    Private Sub txtRounding_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRounding.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The True third argument sets the rounding field apart from the company GL code filter,
        ' which passes False.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub


    Private Sub txtRounding_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRounding.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Formatting to 2 places happens first, so ValidateControl checks the formatted text
        ' rather than what was typed.
        FormatNumber_Renamed(txtRounding, 2)
        If ValidateControl("txtRounding") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Only marks the form dirty; no length check or formatting happens here.
    ''' </summary>
    Private Sub txtStaffNumberLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaffNumberLength.TextChanged
        'set the dirty flag
        Dirty = True
    End Sub


End Class
