' Event handlers for the employee edit form's date boxes, option groups, tab control and amount
' text boxes. Text and check changes set the shared Dirty flag plus one section flag, such as
' DirtyStaticData, DirtyPayParam, DirtyAddition or DirtyAEO. Several handlers set these only once
' Me.Populated is true, so values loaded into the form do not count as user edits. Enter and
' GotFocus select the box's text, and KeyPress handlers filter each key through ValidDigit or
' ValidAlphaNumeric. Validating handlers pass the control's name to ValidateControl and set Cancel
' on failure, which keeps focus in the control. Some handlers also read or update
' gobjGlobalData.CurrentEmployee and check ModificationMode.
Option Strict Off
Option Explicit On
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Start Date"
    ''' <summary>
    ''' Works as a pair with mecStartDate_Enter. When the box is not a tab stop, Enter disables it
    ''' and Leave turns it back on, so it is only disabled while focus is trying to enter it.
    ''' </summary>
    Private Sub mecStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.Leave

        With mecStartDate
            If Not .TabStop Then .Enabled = True
        End With

    End Sub

    ''' <summary>
    ''' Validation runs only when the box is a tab stop. A start date that is not a tab stop is
    ''' never passed to ValidateControl and never blocks focus from leaving.
    ''' </summary>
    Private Sub mecStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecStartDate.Validating
        ' The value is copied out, changed, and written back at the end, so any Cancel already set
        ' by an earlier handler is kept.
        Dim Cancel As Boolean = eventArgs.Cancel

        If mecStartDate.TabStop Then
            If Not ValidateControl("mecStartDate") Then Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' DirtyDeduction is set even while the form is being filled, because this handler has no
    ''' Populated guard.
    ''' </summary>
    Private Sub mecStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.TextChanged

        Dirty = True
        DirtyDeduction = True

    End Sub

    Private Sub mecStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.Enter

        SelectMaskedEditText(mecStartDate, 6)
        With mecStartDate
            ' Disabling the box right after it gains focus is what stops a non-tab-stop start date
            ' from being edited by click or by code that focuses it.
            If Not .TabStop Then .Enabled = False
        End With

    End Sub
#End Region

#Region "Date Joined"
    ''' <summary>
    ''' After a date passes validation, one of two follow-up steps may run. If the current
    ''' employee's JoinDate is at or below the default column value (no real join date yet), the
    ''' postponement date is filled in from the pay frequency. Otherwise, for a new insert in a
    ''' company that postpones new employees, the no-postponement box is cleared, unless the user
    ''' has clicked it already (mblnNoPostponementClicked).
    ''' </summary>
    Private Sub mecDateJoined_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDateJoined.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecDateJoined") Then
            Cancel = True
        Else
            ' The test reads the JoinDate held in gobjGlobalData, not the text in mecDateJoined.
            If gobjGlobalData.CurrentEmployee.JoinDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
            ElseIf gobjGlobalData.CurrentCompany.PostponeNewEmployees And ModificationMode = qgModificationModeEnum.qgModificationModeInsert And Not mblnNoPostponementClicked Then
                chkNoPostponement.Checked = False
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Date Left"
    Private Sub mecDateLeft_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateLeft.FontChanged

    End Sub

    Private Sub mecDateLeft_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateLeft.TextChanged

        Dirty = True
        ' Unlike the start date, a leaving date is recorded as pay-related data, not as a
        ' deduction change.
        DirtyPayRelatedData = True

    End Sub

    Private Sub mecDateLeft_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateLeft.Enter

        SelectMaskedEditText(mecDateLeft, 1)

    End Sub

    Private Sub mecDateLeft_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDateLeft.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecDateLeft") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Director Start Date"
    ''' <summary>
    ''' Enter fires before GotFocus, so for this box the SelectMaskedEditText call with 0 runs last
    ''' when focus arrives from the keyboard.
    ''' </summary>
    Private Sub mecDirectorStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDirectorStartDate.GotFocus

        SelectMaskedEditText(mecDirectorStartDate, 0)

    End Sub

    Private Sub mecDirectorStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDirectorStartDate.TextChanged

        ' Guarded by Populated, so filling the date during load leaves the form clean.
        If Me.Populated Then Dirty = True

    End Sub

    Private Sub mecDirectorStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDirectorStartDate.Enter

        SelectMaskedEditText(mecDirectorStartDate, 1)

    End Sub

    ''' <summary>
    ''' When the director box is ticked, the date is empty and an employee is loaded, the date is
    ''' filled in from pay history and ValidateControl is skipped. In every other case the field
    ''' goes through normal validation.
    ''' </summary>
    Private Sub mecDirectorStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDirectorStartDate.Validating
        Dim blnResult As Boolean
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim colPays As VELRERIX.clsPays
        Dim objPay As VELRERIX.clsPay

        If (chkDirector.CheckState = System.Windows.Forms.CheckState.Checked) And mecDirectorStartDate.Text = DateEmpty() And Not IsNothing(mobjEmployee) Then
            colPays = New VELRERIX.clsPays
            ' Fills colPays with the employee's pays. Only the count of the filled collection is
            ' used; the returned Boolean is not checked.
            blnResult = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(mobjEmployee.PKEmployee), colPays)
            If colPays.Count > 0 Then
                ' The collection is read at index Count, which is its last item. When there are no
                ' pays, nothing is set and the date stays empty, with Cancel left as it came in.
                objPay = colPays(colPays.Count)
                With objPay
                    DisplayInformationMessage("Employee has already been paid up to " & CStr(.PayDate))
                    ' The director date becomes the day after that pay date. For example, a pay
                    ' date on the last day of a month rolls over to the first day of the next
                    ' month. The value is written to the global employee and to the box in
                    ' dd/MM/yyyy form.
                    gobjGlobalData.CurrentEmployee.DirectorDate = DateAdd(DateInterval.Day, 1, .PayDate)
                    ' Setting Text here raises TextChanged, which marks the form Dirty once it is
                    ' populated.
                    mecDirectorStartDate.Text = FormatString(CStr(DateAdd(DateInterval.Day, 1, .PayDate)), "dd/MM/yyyy")
                End With
            End If
        Else
            If Not ValidateControl("mecDirectorStartDate") Then Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Date Of Birth"

    ''' <summary>
    ''' Enter fires before GotFocus, so selecting with 0 here runs after the Enter handler's
    ''' selection with 1.
    ''' </summary>
    Private Sub mecDOB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDOB.GotFocus

        SelectMaskedEditText(mecDOB, 0)

    End Sub

    Private Sub mecDOB_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDOB.TextChanged

        Dirty = True
        DirtyStaticData = True

    End Sub

    Private Sub mecDOB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDOB.Enter

        SelectMaskedEditText(mecDOB, 1)

    End Sub

    Private Sub mecDOB_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDOB.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecDOB") Then
            Cancel = True
        Else

        End If
        eventArgs.Cancel = Cancel
    End Sub

#End Region

#Region "SSP Start Date"
    Private Sub mecSSPStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecSSPStartDate.GotFocus

        SelectMaskedEditText(mecSSPStartDate, 0)

    End Sub

    Private Sub mecSSPStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecSSPStartDate.TextChanged

        ' SSP start date changes count as pay parameter changes, but only after the form has been
        ' populated.
        If Me.Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub

    Private Sub mecSSPStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecSSPStartDate.Enter

        SelectMaskedEditText(mecSSPStartDate, 4)

    End Sub

    Private Sub mecSSPStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecSSPStartDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        If Not ValidateControl("mecSSPStartDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Student Loan Start Date"
    Private Sub mecStudentLoanStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecStudentLoanStartDate.GotFocus

        SelectMaskedEditText(mecStudentLoanStartDate, 0)

    End Sub

    Private Sub mecStudentLoanStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStudentLoanStartDate.TextChanged

        ' Same rule as the SSP start date: edits during population do not mark the form dirty.
        If Me.Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub

    Private Sub mecStudentLoanStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStudentLoanStartDate.Enter

        SelectMaskedEditText(mecStudentLoanStartDate, 4)

    End Sub

    Private Sub mecStudentLoanStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecStudentLoanStartDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecStudentLoanStartDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Tax Credit - Stop Date"
    Private Sub mecTCStopDate_Change()
        Dirty = True
        DirtyTaxCredit = True

    End Sub

    Private Sub mecTCStopDate_GotFocus()

    End Sub

    Private Sub mecTCStopDate_Validate(ByRef Cancel As Boolean)

    End Sub
#End Region

#Region "Tax Credit - End Date"
    Private Sub mecTCEndDate_Change()

    End Sub

    Private Sub mecTCEndDate_GotFocus()

    End Sub

    Private Sub mecTCEndDate_Validate(ByRef Cancel As Boolean)

    End Sub
#End Region

#Region "Tax Credit - Start Date"
    Private Sub mecTCStartDate_Change()

    End Sub

    Private Sub mecTCStartDate_GotFocus()

    End Sub

    Private Sub mecTCStartDate_Validate(ByRef Cancel As Boolean)

    End Sub
#End Region

#Region "Salutation"
    ''' <summary>
    ''' The gender buttons form a control array. CheckedChanged fires both for the button being
    ''' cleared and for the one being set, so only the newly checked button does the work.
    ''' </summary>
    Private Sub optGender_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optGender.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optGender.GetIndex(eventSender)

            Dirty = True
            DirtyStaticData = True

            ' The titles list is reloaded and reset to its first entry on every gender change, so
            ' a title chosen earlier is dropped and must be picked again.
            PopulateLookupCombos(qgLookupsEnum.qgEnumTITLES, cboTitle, False, False)
            cboTitle.SelectedIndex = 0

        End If
    End Sub

    Private Sub optGender_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles optGender.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = optGender.GetIndex(eventSender)

        If Not ValidateControl("optGender") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Marital Status"
    ''' <summary>
    ''' As with gender, only the newly checked button in the array sets the flags. The clearing
    ''' event from the old button is ignored.
    ''' </summary>
    Private Sub optMaritalStatus_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMaritalStatus.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optMaritalStatus.GetIndex(eventSender)

            Dirty = True
            DirtyStaticData = True

        End If
    End Sub

    Private Sub optMaritalStatus_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles optMaritalStatus.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = optMaritalStatus.GetIndex(eventSender)

        If Not ValidateControl("optMaritalStatus") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Payment Type"
    Private Sub optPaymentType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPaymentType.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optPaymentType.GetIndex(eventSender)

            Dirty = True

        End If
    End Sub
#End Region

#Region "Pay Rate"
    ''' <summary>
    ''' Runs its steps only once the form is populated. It refreshes the pay rate labels, sets the
    ''' pay history controls for ModificationModePayRate, shows or hides the pro-rata controls, and
    ''' then raises Dirty, DirtyPayParam and DirtyPayRate together.
    ''' </summary>
    Private Sub optPayRateIndicator_Click(ByRef Index As Short)

        If Me.Populated Then

            DisplayPayRateLabels()

            'Code for a change of pay rate.
            EnablePayHistoryControls(ModificationModePayRate)
            ShowProRataControls()
            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
        End If


    End Sub
#End Region

#Region "ProRata Check"
    Private Sub optProRata_Click(ByRef Index As Short)
        Dirty = True

    End Sub
#End Region

#Region "Tax Basis"
    ''' <summary>
    ''' A tax basis change counts as a pay parameter change, and only after population, so loading
    ''' the saved basis does not dirty the form.
    ''' </summary>
    Private Sub optTaxBasis_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTaxBasis.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optTaxBasis.GetIndex(eventSender)

            If Me.Populated Then
                Dirty = True
                DirtyPayParam = True

            End If

        End If
    End Sub
#End Region

#Region "Tab"
    ''' <summary>
    ''' Runs whenever a tab is selected. It can undo the selection, fill in defaults for certain
    ''' tabs, move focus into the list on others, and warn before static data is changed for an
    ''' employee already in a pay period.
    ''' </summary>
    Private Sub tabEmployee_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabEmployee.SelectedIndexChanged

        ' A Static local is set once, from the tab selected at the first call, and keeps its value
        ' across calls.
        Static lngCurrentTab As Short = CShort(tabEmployee.SelectedIndex)

        Dim strTemp As String

        On Error GoTo Err_Description

        ' While DisableTabs is set, the selection snaps back to mlngCurrentTab. Setting
        ' SelectedIndex raises this event again, but the second pass selects the same tab, so the
        ' index does not change again.
        If DisableTabs Then
            tabEmployee.SelectedIndex = Me.mlngCurrentTab
            Exit Sub
        Else
            EnableTabs((tabEmployee.SelectedIndex))
        End If

        ' Tab 3, in insert mode with no account name yet: the name becomes the result of
        ' GetInitialsFromName, a space, and the trimmed surname. If no initials come back, the
        ' trimmed surname is used alone. An account name the user has already typed is never
        ' overwritten.
        If (tabEmployee.SelectedIndex = 3) And (ModificationMode = qgModificationModeEnum.qgModificationModeInsert) And (txtAccountName.Text = "") Then
            strTemp = GetInitialsFromName((Trim(txtForenames.Text)))
            If strTemp <> "" Then
                txtAccountName.Text = strTemp & " " & Trim(Me.txtSurname.Text)
            Else
                txtAccountName.Text = Trim(txtSurname.Text)
            End If
        ElseIf tabEmployee.SelectedIndex = 4 Then
            ShowProRataControls()
            PopulateCurrentPayHistory()
        End If

        Select Case tabEmployee.SelectedIndex
            Case 5
                lvwAddition.Focus()
            Case 6
                lvwDeduction.Focus()
            Case 7
                lvwAEO.Focus()
            Case 8
                ' Tab 8 clears mblnEmployeeLockedMessage each time it is selected.
                mblnEmployeeLockedMessage = False
            Case 11
                lvwBenefitInKind.Focus()
                ' Tab 11 selects the first benefit-in-kind item, but only when the list has items
                ' and none is selected, so an existing selection is kept.
                If lvwBenefitInKind.SelectedItems.Count = 0 Then
                    If lvwBenefitInKind.Items.Count > 0 Then
                        lvwBenefitInKind.Items(0).Selected = True
                    End If
                End If
        End Select

        'Make sure there's a default value for PayHistory when tab is clicked.
        If tabEmployee.SelectedIndex = 4 And mcolPayHistorys.Count = 0 And mecEffectiveDate.Text = DateEmpty() Then mecEffectiveDate.Text = ReturnStartDate()

        ' For tabs 5 to 9 in update mode, a warning is shown when the employee's LastPayStatus is
        ' 1, 2, 5, 6 or 7. It only informs: the tab change goes ahead either way.
        If tabEmployee.SelectedIndex = 5 Or tabEmployee.SelectedIndex = 6 Or tabEmployee.SelectedIndex = 7 Or tabEmployee.SelectedIndex = 8 Or tabEmployee.SelectedIndex = 9 Then
            If (gobjGlobalData.CurrentEmployee.LastPayStatus = 1 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 2 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 5 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 6 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 1 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 7) And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                DisplayWarningMessage("Changing employee static data on this screen will force an OPEN & PAY, " & Chr(13) & Chr(10) & "losing pay details already input for this period.")
            End If
        End If

        Exit Sub

' Errors are re-raised to the caller. A Source of "NORSAVEL" (any case) is replaced with this
' handler's name first, so the caller can tell where the error came from.
Err_Description:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.tabEmployee_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

        lngCurrentTab = CShort(tabEmployee.SelectedIndex)

    End Sub

#End Region

#Region "AboveUELCode"
    Private Sub txtAboveUEL_Change(ByRef Index As Short)
        If Me.Populated Then
            Dirty = True
            DirtyEmpBFNI = True
        End If

    End Sub

    ''' <summary>
    ''' KeyAscii is passed by reference, so whatever ValidDigit returns replaces the key the caller
    ''' sees.
    ''' </summary>
    Private Sub txtAboveUEL_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
        KeyAscii = ValidDigit(KeyAscii, False, True)

    End Sub
#End Region

#Region "Account Name"
    Private Sub txtAccountName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountName.TextChanged

        Dirty = True
        DirtyStaticData = True

    End Sub

    Private Sub txtAccountName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountName.Enter
        SelectText(txtAccountName, 0)
    End Sub


#End Region

#Region "Account Number"
    Private Sub txtAccountNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNumber.TextChanged

        Dirty = True
        DirtyStaticData = True

    End Sub

    Private Sub txtAccountNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNumber.Enter
        SelectText(txtAccountNumber, 0)
    End Sub

    ''' <summary>
    ''' ASCII 38, 47, 46 and 45 (ampersand, slash, full stop and hyphen) are let through as typed.
    ''' Every other key is filtered by ValidAlphaNumeric, and a result of 0 marks the key as handled
    ''' so it is not inserted.
    ''' </summary>
    Private Sub txtAccountNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountNumber.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 38 Or KeyAscii = 47 Or KeyAscii = 46 Or KeyAscii = 45 Then
            'do nothing
        Else
            KeyAscii = ValidAlphaNumeric(KeyAscii, False, True)
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region

#Region "Addition Amount"

    Private Sub txtAdditionAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdditionAmount.KeyDown


    End Sub

    Private Sub txtAdditionAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionAmount.TextChanged

        Dirty = True
        DirtyAddition = True

    End Sub

    Private Sub txtAdditionAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionAmount.Enter
        SelectText(txtAdditionAmount, 0)
    End Sub

    ''' <summary>
    ''' Filters the key through ValidDigit, then checks the placement of signs, that there is at
    ''' most one decimal point, and that there are at most two digits after the point. Any failed
    ''' check shows a message and marks the key handled.
    ''' </summary>
    Private Sub txtAdditionAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAdditionAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim lngDecimalPlace As Long
        Dim strMessage As String
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' The minus check reads the key being pressed, so a minus typed after position 0 is
        ' rejected at once. The plus check reads the text already in the box, so a misplaced
        ' plus is reported on the next keystroke. One leading sign at position 0 is allowed.
        ' LastIndexOf catches a second plus after a leading one: "+5+" has IndexOf 0 but
        ' LastIndexOf 2.
        If eventArgs.KeyChar = "-" And txtAdditionAmount.SelectionStart > 0 Then
            strMessage = "Invalid minus sign."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        If txtAdditionAmount.Text.IndexOf("+") > 0 Or txtAdditionAmount.Text.LastIndexOf("+") > 0 Then
            strMessage = "Invalid Plus sign."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        ' Any point already in the text is counted here.
        If txtAdditionAmount.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
        ' The decimal-place check is skipped when the whole text is selected, because the next key
        ' replaces it all. Control characters up to 26, such as backspace (8), are also let
        ' through.
        If txtAdditionAmount.Text.Length <> txtAdditionAmount.SelectionLength Then
            If KeyAscii <= 26 Then 'CTRL keys backspace
            Else
                ' IndexOf gives -1 when there is no point. Every caret position is then greater
                ' than it, but the lngDecimalPlace > 0 test below stops the check. A point at
                ' position 0, as in ".5", is also not checked.
                lngDecimalPlace = txtAdditionAmount.Text.IndexOf(".")
                If txtAdditionAmount.SelectionStart > lngDecimalPlace Then
                    If txtAdditionAmount.SelectedText.Length = 0 Then
                        ' Example: for "12.34" the point is at index 2 and the trimmed length is
                        ' 5, which equals 2 + 3. With the caret after the point and nothing
                        ' selected, a third decimal digit is rejected. The exact text "0.00" is
                        ' exempt.
                        If lngDecimalPlace > 0 And txtAdditionAmount.Text.Trim.Length = lngDecimalPlace + 3 And txtAdditionAmount.Text <> "0.00" Then
                            strMessage = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            eventArgs.Handled = True
                        End If
                    End If
                End If
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The text is formatted to two places first, and the sign checks then run on the formatted
    ''' text. A minus or plus anywhere but position 0 cancels the move. For example, "5-" gives
    ''' IndexOf 1 and is rejected, while "-5" gives 0 for both IndexOf and LastIndexOf and passes.
    ''' </summary>
    Private Sub txtAdditionAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAdditionAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strMessage As String
        ' Len returns an Integer, which is converted to Boolean here, so any non-zero length runs
        ' the formatting and empty text is left as it is.
        If Len(txtAdditionAmount.Text) Then FormatNumber_Renamed(txtAdditionAmount, 2)
        If txtAdditionAmount.Text.IndexOf("-") > 0 Or txtAdditionAmount.Text.LastIndexOf("-") > 0 Then
            strMessage = "Invalid minus sign."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If
        If txtAdditionAmount.Text.IndexOf("+") > 0 Or txtAdditionAmount.Text.LastIndexOf("+") > 0 Then
            strMessage = "Invalid plus sign."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Addition Rate Factor"
    Private Sub txtAdditionRateFactor_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionRateFactor.Enter
        SelectText(txtAdditionRateFactor, 0)
    End Sub

#End Region

#Region "Addition Rate Hours"
    Private Sub txtAdditionRateHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionRateHours.TextChanged

        Dirty = True
        DirtyAddition = True

    End Sub

    Private Sub txtAdditionRateHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionRateHours.Enter
        SelectText(txtAdditionRateHours, 0)
    End Sub
#End Region

#Region "AEO - Amount"
    Private Sub txtAEOAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEOAmount.TextChanged

        Dirty = True
        DirtyAEO = True

    End Sub

    Private Sub txtAEOAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEOAmount.Enter
        SelectText(txtAEOAmount, 0)
    End Sub

    ''' <summary>
    ''' When the box is ReadOnly, every key shows the decrementing-balance message. The message only
    ''' informs; the key is blocked by ValidDigit or by the decimal-point check, not by this branch.
    ''' </summary>
    Private Sub txtAEOAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAEOAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String
        KeyAscii = ValidDigit(KeyAscii, False, True)
        If txtAEOAmount.ReadOnly Then
            strMessage = "Decrementing balance AEO's can not be changed " & Chr(13) & Chr(10) & "unless the employee is closed"
            DisplayValidationMessage(strMessage)
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' A second decimal point is refused when the text already holds one. There is no limit on
        ' the number of decimal digits here, unlike the addition amount.
        If txtAEOAmount.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Formats a non-empty amount to two places, copies the result into the tooltip, and then
    ''' cancels if a minus or plus appears anywhere but position 0.
    ''' </summary>
    Private Sub txtAEOAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAEOAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim strMessage As String

        If Len(txtAEOAmount.Text) > 0 Then
            FormatNumber_Renamed(txtAEOAmount, 2)
        End If
        ' The tooltip is set after formatting, so hovering shows the formatted value, or an empty
        ' tooltip when the box is empty.
        ToolTip1.SetToolTip(txtAEOAmount, txtAEOAmount.Text)

        If txtAEOAmount.Text.IndexOf("-") > 0 Or txtAEOAmount.Text.LastIndexOf("-") > 0 Then
            strMessage = "Invalid minus sign."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If
        If txtAEOAmount.Text.IndexOf("+") > 0 Or txtAEOAmount.Text.LastIndexOf("+") > 0 Then
            strMessage = "Invalid plus sign."
            DisplayValidationMessage(strMessage)
            Cancel = True
        End If

        eventArgs.Cancel = Cancel

    End Sub
#End Region

#Region "AEO - Balance"
    Private Sub txtAEOBalance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEOBalance.TextChanged

        Dirty = True
        DirtyAEO = True

    End Sub

    Private Sub txtAEOBalance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEOBalance.Enter
        SelectText(txtAEOBalance, 0)
    End Sub

    Private Sub txtAEOBalance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAEOBalance.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An empty balance becomes "0.00". This raises TextChanged, which sets Dirty and DirtyAEO even
    ''' though the user typed nothing. Any other text is formatted to two places. This handler never
    ''' cancels.
    ''' </summary>
    Private Sub txtAEOBalance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAEOBalance.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If txtAEOBalance.Text.Length = 0 Then
            txtAEOBalance.Text = "0.00"
        Else
            FormatNumber_Renamed(txtAEOBalance, 2)
            eventArgs.Cancel = Cancel
        End If

    End Sub
#End Region

#Region "AEO - Starting Amount"
    Private Sub txtAEOStartingAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEOStartingAmount.TextChanged

        Dirty = True
        DirtyAEO = True

    End Sub

    Private Sub txtAEOStartingAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEOStartingAmount.Enter
        SelectText(txtAEOStartingAmount, 0)
    End Sub


    ''' <summary>
    ''' On a ReadOnly box, the message depends on the order type shown in cboOrderType. The three
    ''' DEO/DEA strings must match the combo's display text exactly, or the "unless the employee is
    ''' closed" message is shown instead.
    ''' </summary>
    Private Sub txtAEOStartingAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAEOStartingAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strMessage As String
        KeyAscii = ValidDigit(KeyAscii, False, True)
        If txtAEOStartingAmount.ReadOnly Then
            If cboOrderType.Text = "DEO 1993 or 2003 - Deduction from Earnings Order" Or cboOrderType.Text = "DEO 2012 - Child Maintenance Payments" Or cboOrderType.Text = "DEA - Fixed Value" Then
                strMessage = "Decrementing balance AEO's can not be changed " & Chr(13) & Chr(10) & "for DEO's."
                DisplayValidationMessage(strMessage)
            Else
                strMessage = "Decrementing balance AEO's can not be changed " & Chr(13) & Chr(10) & "unless the employee is closed"
                DisplayValidationMessage(strMessage)
            End If

        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' As in the AEO amount box, only a second decimal point is refused. Keys that ValidDigit
        ' turns into 0 were already marked handled above.
        If txtAEOStartingAmount.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If
    End Sub
#End Region

End Class
