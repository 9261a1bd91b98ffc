' Handles the events of a form that edits additions and deductions in two tabs, each with a list
' view, text boxes and check boxes. Every edit sets the shared Dirty flag, and the tab-change
' handler reads that flag to choose the control state. Key-press handlers filter numeric input,
' and Validating handlers warn when the record being edited is the first one in its list or is
' already used by employee records. Helper functions fill the department and payment-type combos
' and look up linked employee records through gobjVELRERIX. Event handlers show errors, while
' helpers re-raise them to their caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmAdditionsDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values match the tab page indexes, so they are compared directly with
    ''' tabAdditionDeduction.SelectedIndex; index 0 is the addition tab and any other index is
    ''' treated as the deduction tab.
    ''' </summary>
    Private Enum qgTabNumberEnum
        qgTabAddition = 0
        qgTabDeduction = 1
    End Enum
#Region "Private constants"
    ''' <summary>
    ''' Passed to EnableControls: Modification when unsaved edits exist, Default otherwise.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
#End Region



    ''' <summary>
    ''' Resets the controls for the newly shown tab and makes sure its list view has a selected row.
    ''' SetListviewFocus picks the path: when it is off, the focused row (or the first row if none)
    ''' is only selected; when it is on, the list view also gets keyboard focus if it is enabled.
    ''' The flag is cleared on both paths, so it affects a single tab change only.
    ''' </summary>
    Private Sub tabAdditionDeduction_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabAdditionDeduction.SelectedIndexChanged
        Static mintCurrentTab As Short = tabAdditionDeduction.SelectedIndex
        On Error GoTo ErrHandler
        ' A pending edit keeps the form in modification state across tab switches, so the unsaved
        ' changes can still be saved or cancelled.
        EnableControls(If(Dirty, qgFormStateEnum.qgFormStateModification, qgFormStateEnum.qgFormStateDefault))
        EnableTabs((tabAdditionDeduction.SelectedIndex))
        ' An empty list leaves FocusedItem as Nothing, so the null check below is what stops the
        ' Selected assignment from failing.
        If Not SetListviewFocus Then

            'picks the first element in the list if none is selected
            If tabAdditionDeduction.SelectedIndex = qgTabNumberEnum.qgTabAddition Then
                If lvwAddition.FocusedItem Is Nothing Then
                    If lvwAddition.Items.Count > 0 Then
                        lvwAddition.FocusedItem = lvwAddition.Items(0)
                    End If
                    If Not lvwAddition.FocusedItem Is Nothing Then
                        lvwAddition.FocusedItem.Selected = True
                    End If
                Else
                    lvwAddition.FocusedItem.Selected = True
                End If
            Else
                If lvwDeduction.FocusedItem Is Nothing Then
                    If lvwDeduction.Items.Count > 0 Then
                        lvwDeduction.FocusedItem = lvwDeduction.Items(0)
                    End If
                    If Not lvwDeduction.FocusedItem Is Nothing Then
                        lvwDeduction.FocusedItem.Selected = True
                    End If
                Else
                    lvwDeduction.FocusedItem.Selected = True
                End If
            End If
            SetListviewFocus = False
        Else
            ' The flag is cleared before the focus calls, so a tab change triggered again while
            ' focus moves takes the plain selection path.
            SetListviewFocus = False
            If tabAdditionDeduction.SelectedIndex = qgTabNumberEnum.qgTabAddition Then
                If lvwAddition.Enabled Then
                    lvwAddition.Focus()
                    If lvwAddition.FocusedItem Is Nothing Then
                        If lvwAddition.Items.Count > 0 Then
                            lvwAddition.FocusedItem = lvwAddition.Items(0)
                        End If
                    Else
                        lvwAddition.FocusedItem.Selected = True
                    End If
                End If
            Else
                If lvwDeduction.Enabled Then
                    lvwDeduction.Focus()
                    If lvwDeduction.FocusedItem Is Nothing Then
                        If lvwDeduction.Items.Count > 0 Then
                            lvwDeduction.FocusedItem = lvwDeduction.Items(0)
                        End If
                    Else
                        lvwDeduction.FocusedItem.Selected = True
                    End If
                End If
            End If
        End If
        Exit Sub
' Errors are shown here rather than raised, because an event handler has no caller that could
' handle them. A source of "NORSAVEL" is replaced with this procedure's name so the message shows
' where the error happened.
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.tabAdditionDeduction_Click"
            End If
            DisplayErrorMessage(Err)
        End With
        'UPGRADE_WARNING: Couldn't resolve default property of object mintCurrentTab. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mintCurrentTab = tabAdditionDeduction.SelectedIndex
    End Sub

    ''' <summary>
    ''' Unlike the other text boxes, this one marks the form dirty only after Populated is set, so
    ''' text loaded into it while the form is being filled does not count as a user edit.
    ''' </summary>
    Private Sub txtAddition_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddition.TextChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub txtAddition_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddition.Enter
        ' Selects the existing text on entry so that typing replaces it.
        SelectText(txtAddition, 0)
    End Sub

    ''' <summary>
    ''' Shows warnings only and never cancels: Cancel keeps the value it came in with. Both checks
    ''' apply only in update mode and only when the list has rows. VB's And does not short-circuit,
    ''' so FocusedItem.Text and the employee lookup are evaluated even when the mode test is false.
    ''' </summary>
    Private Sub txtAddition_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAddition.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrHandler
        If lvwAddition.Items.Count > 0 Then
            ' The first row is recognised by matching its displayed text with the focused row's
            ' text, so any other row with the same text gives the same message.
            If lvwAddition.Items.Item(0).Text = lvwAddition.FocusedItem.Text And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                DisplayInformationMessage("You have edited the first addition in the list.")
            End If
            ' The focused row's Tag holds the record key, which is converted to an Integer and
            ' passed to the lookup against employee addition/deduction records.
            If DoesEmployeeAddDedExist(CInt(lvwAddition.FocusedItem.Tag)) And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                DisplayInformationMessage("This addition is in use.")
            End If
        End If
        GoTo EventExitSub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.txtAddition_Validate"
            End If
            ' Re-raised with the updated source, so the error reaches whatever triggered
            ' validation.
            .Raise(Err.Number, .Source, Err.Description)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtAdditionShortDesc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionShortDesc.TextChanged
        Dirty = True
    End Sub

    Private Sub txtAdditionShortDesc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionShortDesc.Enter
        SelectText(txtAdditionShortDesc, 0)
    End Sub

    Private Sub txtDeduction_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeduction.TextChanged
        Dirty = True
    End Sub

    Private Sub txtDeduction_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeduction.Enter
        SelectText(txtDeduction, 0)
    End Sub

    ''' <summary>
    ''' Works like the addition check, but first makes sure a GL code is chosen: if the combo has
    ''' entries and nothing is selected, its first entry is selected.
    ''' </summary>
    Private Sub txtDeduction_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeduction.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrHandler
        If cboGLCodeDeduction.Items.Count > 0 And cboGLCodeDeduction.SelectedIndex = -1 Then
            cboGLCodeDeduction.SelectedIndex = 0
        End If
        If lvwDeduction.Items.Count > 0 Then
            If lvwDeduction.Items.Item(0).Text = lvwDeduction.FocusedItem.Text And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                DisplayInformationMessage("You have edited the first Deduction in the list.")
            End If
            If DoesEmployeeAddDedExist(CInt(lvwDeduction.FocusedItem.Tag)) And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                DisplayInformationMessage("This Deduction is in use.")
            End If
        End If
        GoTo EventExitSub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.txtDeduction_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtDeductionShortDesc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionShortDesc.TextChanged
        Dirty = True
    End Sub

    Private Sub txtDeductionShortDesc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionShortDesc.Enter
        SelectText(txtDeductionShortDesc, 0)
    End Sub

    Private Sub txtPayslipPriorityAddition_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayslipPriorityAddition.TextChanged
        Dirty = True
    End Sub

    Private Sub txtPayslipPriorityAddition_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayslipPriorityAddition.Enter
        SelectText(txtPayslipPriorityAddition, 0)
    End Sub

    ''' <summary>
    ''' ValidDigit returns the key to keep, or 0 to reject it; a rejected key becomes Chr(0) and is
    ''' marked handled, so nothing is inserted. This field passes False for the third argument,
    ''' while the rate fields pass True and then handle a decimal point themselves.
    ''' </summary>
    Private Sub txtPayslipPriorityAddition_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayslipPriorityAddition.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the incoming Cancel value straight back, so this field never blocks the focus change.
    ''' </summary>
    Private Sub txtPayslipPriorityAddition_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayslipPriorityAddition.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Filters keys for the deduction payslip priority with the same arguments as the addition
    ''' priority field.
    ''' </summary>
    Private Sub txtPayslipPriorityDeduction_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPayslipPriorityDeduction.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPayslipPriorityDeduction_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayslipPriorityDeduction.TextChanged
        Dirty = True
    End Sub

    Private Sub txtPayslipPriorityDeduction_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayslipPriorityDeduction.Enter
        SelectText(txtPayslipPriorityDeduction, 0)
    End Sub

    ''' <summary>
    ''' Same pass-through as the addition priority field; nothing here validates the text.
    ''' </summary>
    Private Sub txtPayslipPriorityDeduction_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayslipPriorityDeduction.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRateFactor_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRateFactor.TextChanged
        Dirty = True
    End Sub

    Private Sub txtRateFactor_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRateFactor.Enter
        SelectText(txtRateFactor, 0)
    End Sub

    ''' <summary>
    ''' Filters keys for the rate factor: ValidDigit first, then at most one decimal point, then at
    ''' most four digits after it. When the key was rejected above, KeyChar is already Chr(0), so
    ''' the point check cannot show a second message for the same key.
    ''' </summary>
    Private Sub txtRateFactor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRateFactor.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' A second point is refused when the text already holds one.
        If txtRateFactor.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        ' The whole check is skipped when all the text is selected, because the typed key will
        ' replace everything.
        If txtRateFactor.Text.Length <> txtRateFactor.SelectionLength Then
            ' Codes 26 and below are control keys such as backspace (8), which must keep working
            ' when the limit is reached.
            If KeyAscii > 26 Then
                Dim intPointPos As Integer = txtRateFactor.Text.IndexOf(".")
                ' With no point, IndexOf returns -1, so this test passes, but the intPointPos > 0
                ' test below then fails and nothing is refused.
                If txtRateFactor.SelectionStart > intPointPos Then
                    If txtRateFactor.SelectedText.Length = 0 Then
                        ' Four decimals are present when the trimmed length equals the point
                        ' position plus 5. Example: "12.3456" has its point at 2 and length 7 = 2
                        ' + 5, so a fifth digit typed after the point with no selection is
                        ' refused, while a digit typed before the point is still allowed.
                        If intPointPos > 0 And txtRateFactor.Text.Trim.Length = intPointPos + 5 And txtRateFactor.Text <> "0.00" Then
                            Dim strMessage As String = "Only 4 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the focus change when ValidateControl rejects the text. CheckRateFactor runs either
    ''' way, so the holiday check box follows the current value even when the value is refused.
    ''' </summary>
    Private Sub txtRateFactor_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRateFactor.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrHandler
        If Not ValidateControl("txtRateFactor") Then
            Cancel = True
        End If
        CheckRateFactor()
        GoTo EventExitSub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.txtRateFactor_Validate"
            End If
            DisplayErrorMessage(Err)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRateHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRateHours.TextChanged
        Dirty = True
    End Sub

    Private Sub txtRateHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRateHours.Enter
        SelectText(txtRateHours, 0)
    End Sub

    ''' <summary>
    ''' Applies the same input rules as the rate factor field: one decimal point and up to four
    ''' decimal places.
    ''' </summary>
    Private Sub txtRateHours_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRateHours.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtRateHours.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        If txtRateHours.Text.Length <> txtRateHours.SelectionLength Then
            If KeyAscii > 26 Then
                Dim intPointPos As Integer = txtRateHours.Text.IndexOf(".")
                If txtRateHours.SelectionStart > intPointPos Then
                    If txtRateHours.SelectedText.Length = 0 Then
                        If intPointPos > 0 And txtRateHours.Text.Trim.Length = intPointPos + 5 And txtRateHours.Text <> "0.00" Then
                            Dim strMessage As String = "Only 4 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering hours without a rate factor fills in a factor of "1.00". Setting the text fires the
    ''' factor's TextChanged handler, which marks the form dirty.
    ''' </summary>
    Private Sub txtRateHours_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRateHours.Leave
        If txtRateHours.Text <> "" And txtRateFactor.Text = "" Then
            txtRateFactor.Text = "1.00"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the rate factor, there is no error handler and no follow-up check here; the result of
    ''' ValidateControl alone decides Cancel.
    ''' </summary>
    Private Sub txtRateHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRateHours.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("txtRateHours") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Returns True when at least one employee addition/deduction row refers to the given key. The
    ''' result starts as True and turns False only when the lookup by foreign key reports failure.
    ''' Errors are re-raised to the Validating handler that called it.
    ''' </summary>
    Private Function DoesEmployeeAddDedExist(ByVal vlngPKAdditionDeduction As Integer) As Boolean

        'check that the object exists
        On Error GoTo ErrHandler
        DoesEmployeeAddDedExist = True
        Dim objEmplAdditionDeductions As New VELRERIX.clsEmployeeAdditionDeductions
        If Not gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "AdditionDeduction", vlngPKAdditionDeduction, objEmplAdditionDeductions, "") Then
            DoesEmployeeAddDedExist = False
        End If
        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.DoesEmployeeAddDedExist"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Ties the holiday addition check box to the rate factor. A numeric factor above zero, such as
    ''' "1.5", unchecks and disables the box. A zero, negative, empty or non-numeric factor, such as
    ''' "0" or "", enables it and leaves it as it was. The function returns True unless an error is
    ''' raised.
    ''' </summary>
    Private Function CheckRateFactor() As Boolean

        On Error GoTo ErrorHandler
        CheckRateFactor = True
        If IsNumericNet(txtRateFactor.Text) Then
            If CDbl(txtRateFactor.Text) > 0 Then
                chkHolAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkHolAddition.Enabled = False
            Else
                chkHolAddition.Enabled = True
            End If
        Else
            chkHolAddition.Enabled = True
        End If

        Exit Function
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.CheckRateFactor"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills both department combos, for additions and for deductions, from the same query in the
    ''' same order, so an index means the same department in each. It returns the query result; when
    ''' the query fails, both combos are left empty.
    ''' </summary>
    Private Function PopulateDepartments(ByVal vlngPKCompany As Integer) As Boolean

        Dim objDepartments As VELRERIX.clsDepartments
        Dim objDepartment As VELRERIX.clsDepartment
        Dim blnOK As Boolean
        Dim MyCursor As System.Windows.Forms.Cursor
        On Error GoTo ErrHandler

        'change the cursor
        MyCursor = System.Windows.Forms.Cursor.Current
        ' The previous cursor is saved first so it can be restored after loading.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'get all the Departments for this Company
        objDepartments = New VELRERIX.clsDepartments
        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, objDepartments)

        'clear the combo
        cboDedDepartment.Items.Clear()
        ' Both combos are cleared before the result is checked, so old entries never remain after
        ' a reload for another company.
        cboDepartment.Items.Clear()

        If blnOK Then
            'populate the combo
            For Each objDepartment In objDepartments.CollectionObj
                ' A department with a blank name is listed as "(None)" but keeps its own key in
                ' the DataItem.
                If objDepartment.DepartmentName = "" Then
                    cboDepartment.Items.Add(New DataItem(objDepartment.PKDepartment, "(None)"))
                    cboDedDepartment.Items.Add(New DataItem(objDepartment.PKDepartment, "(None)"))
                Else
                    cboDepartment.Items.Add(New DataItem(objDepartment.PKDepartment, objDepartment.DepartmentName))
                    cboDedDepartment.Items.Add(New DataItem(objDepartment.PKDepartment, objDepartment.DepartmentName))
                End If
            Next objDepartment
            ' The first department is selected by default in each combo, so neither starts with no
            ' selection when entries exist.
            If cboDedDepartment.Items.Count > 0 Then
                cboDedDepartment.SelectedIndex = 0
            End If
            If cboDepartment.Items.Count > 0 Then
                cboDepartment.SelectedIndex = 0
            End If
        End If

        System.Windows.Forms.Cursor.Current = MyCursor
        PopulateDepartments = blnOK
        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.PopulateDepartments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills the payment type combo with fixed key/label pairs, keys 0 to 3. Nothing is selected
    ''' afterwards, and the list is cleared first so repeated calls do not add duplicates.
    ''' </summary>
    Private Sub PopulatePaymentTypes()

        Dim MyCursor As System.Windows.Forms.Cursor
        Dim intCount As Integer
        On Error GoTo ErrHandler

        'change the cursor
        MyCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        cboPaymentType.Items.Clear()
        cboPaymentType.Items.Add(New DataItem(0, "None"))
        cboPaymentType.Items.Add(New DataItem(1, "Ordinary"))
        cboPaymentType.Items.Add(New DataItem(2, "Bonus"))
        cboPaymentType.Items.Add(New DataItem(3, "Termination"))

        'change the cusor back
        System.Windows.Forms.Cursor.Current = MyCursor
        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.PopulateDepartments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Checking this box clears the tax, NI and gross-up check boxes. Unchecking it leaves them as
    ''' they are. The form is marked dirty in both cases.
    ''' </summary>
    Private Sub chkUmbrellaExp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUmbrellaExp.CheckStateChanged

        If chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Checked Then
            If chkTaxAddition.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkTaxAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If chkNIAddition.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkNIAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If chkGrossUpAddition.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkGrossUpAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
        Dirty = True
    End Sub

    ''' <summary>
    ''' WinForms raises this event both when a row is deselected and when a row is selected, so the
    ''' populate routine can run more than once per click.
    ''' </summary>
    Private Sub lvwAddition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAddition.SelectedIndexChanged
        PopulateCurrentAddition()
    End Sub

    Private Sub lvwDeduction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwDeduction.SelectedIndexChanged
        PopulateCurrentDeduction()
    End Sub

    ''' <summary>
    ''' Any check change marks the form dirty; an error raised here is shown rather than passed on.
    ''' </summary>
    Private Sub chkAttachableEarnings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAttachableEarnings.CheckedChanged

        Dim strMessage As String
        On Error GoTo ErrHandler
        Dirty = True
        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.chkAttachableEarnings_CheckedChanged"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub chkQE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQE.CheckedChanged

        Dim strMessage As String
        On Error GoTo ErrHandler
        Dirty = True
        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.chkQE_CheckedChanged"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' F1 opens help for this form.
    ''' </summary>
    Private Sub frmAdditionsDeductions_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub chkPensionAddition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPensionAddition.CheckedChanged
        If Populated = True Then
        End If
    End Sub


    Private Sub chkQEDed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQEDed.CheckedChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Shows any error raised by SetPenAddToQE, since that routine passes its errors up.
    ''' </summary>
    Private Sub cmdSetPenAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPenAdd.Click
        On Error GoTo ErrHandler
        SetPenAddToQE()

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.cmdSetPenAdd"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Goes through every addition and deduction of the current company, sets QualifyingEarnings on
    ''' each one that is both an addition and a pension, and saves each one right away. The list
    ''' view is reloaded afterwards whether or not anything was updated.
    ''' </summary>
    Private Sub SetPenAddToQE()
        Dim objAdds As VELRERIX.clsAdditionDeductions
        Dim objAdd As VELRERIX.clsAdditionDeduction
        Dim lngCount As Long
        Dim blnSuccess As Boolean = False

        On Error GoTo ErrHandler
        'Get all the additions
        objAdds = New VELRERIX.clsAdditionDeductions
        If gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objAdds) Then
            For Each objAdd In objAdds.CollectionObj
                If objAdd.Addition = True And objAdd.Pension = True Then
                    lngCount += 1
                    objAdd.QualifyingEarnings = True
                    ' A row already sent to the portal is marked SendAndUpdate so the change goes
                    ' out again; any other status is kept.
                    If objAdd.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        objAdd.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If
                    ' blnSuccess holds only the result of the most recent update, so the final
                    ' summary depends on the last save.
                    blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("additiondeduction", objAdd)
                    ' The total is the size of the whole collection, including deductions and
                    ' non-pension additions. Example: with 3 pension additions among 10 rows, the
                    ' label shows "Updating 1 out of 10", then 2 and 3.
                    lblInfo.Text = "Updating " & lngCount & " out of " & objAdds.Count
                End If
            Next
        End If

        PopulateAdditionListView(gobjGlobalData.CurrentCompany.PKCompany)
        ' On success the progress text is cleared and the count is reported. Example: 3 matching
        ' additions give "3 Additions updated."
        If blnSuccess Then
            lblInfo.Text = ""
            DisplayInformationMessage(lngCount & " Additions updated.")
        End If
        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAdditionsDeductions.SetPenAddToQE"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Choosing from the list and typing into the combo both mark the form dirty.
    ''' </summary>
    Private Sub cboPaymentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentType.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboPaymentType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentType.TextChanged
        Dirty = True
    End Sub
End Class
