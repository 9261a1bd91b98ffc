' Validates the P45 (previous employment) fields on the employee form and runs the P45 tax check
' dialog, and also holds the form's load, close and undo handlers and several combo-loading
' helpers. P45Check points the global pay frequency at the combo's value before its checks and
' resets it from the employee afterwards, so the check dialog sees the frequency being edited. The
' methods share module-level form state such as the Dirty flags, the modification mode and the
' loaded collections. Each method traps errors and renames an error whose Source is "NORSAVEL" to
' its own name. Helper methods re-raise the error, while the Load, FormClosing and Add New
' handlers show it in a message instead.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Properties"
#End Region

#Region "Methods"
    ''' <summary>
    ''' Builds one combined warning from the missing P45 fields, then shows the P45 check dialog
    ''' only when nothing is missing and the P6 box is unchecked. rblnValidationPassed is only ever
    ''' set to False here, so its value on entry stands unless a check fails. The result is
    ''' Me.P45CheckPassed, so when the dialog is skipped the result is that flag's earlier value.
    ''' </summary>
    Public Function P45Check(ByRef rblnValidationPassed As Boolean) As Boolean

        Dim colEmployeeBFs As clsEmployeeBFs
        Dim frmP45Check As frmP45Check
        Dim strMessage As String
        Dim blnChecked As Boolean = True
        Dim blnHasBF As Boolean = False

        strMessage = ""

        On Error GoTo lpzP45Check

        'update the global payfrequency field to the value of the cboweekly\monthly field
        Call SetGlobalPayFrequency(UCase(Me.cboWeeklyMonthly.Text))

        'determine whether this employee has got any brought forward items
        'if so, do not perform p45 (tax) check - no longer required
        colEmployeeBFs = New clsEmployeeBFs
        ' The brought-forward rows for the current employee are loaded only to set blnHasBF. If
        ' the select returns False, blnHasBF stays False and the leave date, tax district and PAYE
        ' checks still run.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", _
                "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, _
                colEmployeeBFs, "") Then
            If colEmployeeBFs.Count > 0 Then
                blnHasBF = True
            End If
        End If

        ' Messages chain as one sentence. For example, with RTI off and both the previous tax code
        ' and P45 tax empty, the text is the "Previous Tax Code" sentence, then a new line, then
        ' "and without a Previous Employment P45 Tax."
        If gobjGlobalData.CurrentCompany.RTIEnabled = False Then
            If Me.txtPrevTaxCode.Text = "" Then
                strMessage = "A P45 Gross Pay amount has been entered without a Previous Tax Code."
                rblnValidationPassed = False
            End If
        End If

        If gobjGlobalData.CurrentCompany.RTIEnabled = False Then
            If Me.txtP45TaxPaid.Text = "" Then
                If strMessage.Length > 0 Then
                    strMessage = strMessage & vbNewLine & "and without a Previous Employment P45 Tax."
                Else
                    strMessage = "A P45 Gross Pay amount has been entered without a Previous Employment P45 Tax."
                End If
                rblnValidationPassed = False
            End If
        End If

        If Me.chkP6Details.Checked = False Then
            'if employee has got bfs, do not perform these checks
            If blnHasBF = False Then
                ' The bare mask text "  /  /" counts as an empty leave date.
                If Me.mecPrevLeaveDate.Text = "  /  /" Then
                    If strMessage.Length > 0 Then
                        strMessage = strMessage & vbNewLine & "and without a Previous Employment Leave Date."
                    Else
                        strMessage = "A P45 Gross Pay amount has been entered without a Previous Employment Leave Date."
                    End If
                    rblnValidationPassed = False
                End If
            End If
        End If

        If Me.chkP6Details.Checked = False Then
            'if employee has got bfs, do not perform these checks
            If blnHasBF = False Then
                If Me.cboTaxDistrict.Text = "" And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    If strMessage.Length > 0 Then
                        strMessage = strMessage & vbNewLine & "and without a Previous Employment Tax district."
                    Else
                        strMessage = "A P45 Gross Pay amount has been entered without a Previous Employment Tax district."
                    End If
                    rblnValidationPassed = False
                End If
            End If
        End If

        If Me.chkP6Details.Checked = False Then
            'if employee has got bfs, do not perform these checks
            If blnHasBF = False Then
                ' The outer condition already requires RTI to be off, so the inner RTI tests here
                ' always pass.
                If Me.txtPrevPAYERef.Text = "" And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    If strMessage.Length > 0 Then
                        If Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                            strMessage = strMessage & vbNewLine & "and without a Previous Employment PAYE Reference."
                        End If
                    Else
                        If Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                            strMessage = "A P45 Gross Pay amount has been entered without a Previous Employment PAYE Reference."
                        End If
                    End If
                    rblnValidationPassed = False
                End If
            End If
        End If

        If strMessage.Length > 0 Then
            Call DisplayWarningMessage(strMessage)
        End If

        ' The dialog is skipped when any warning was shown, so a failed field check never changes
        ' the P11 tax.
        If strMessage.Length = 0 And Me.chkP6Details.Checked = False Then
            'show p45 checking form
            frmP45Check = New frmP45Check
            With frmP45Check
                .txtP45GrossPay.Text = Me.txtP45GrossPay.Text
                .txtP45TaxPaid.Text = Me.txtP11Tax.Text
                ' The dialog gets the previous tax code if one was entered. Otherwise it falls
                ' back to the employee's current tax code.
                If Len(Me.txtPrevTaxCode.Text) > 0 Then
                    .txtTaxCode.Text = Me.txtPrevTaxCode.Text
                Else
                    .txtTaxCode.Text = Me.txtTaxCode.Text
                End If
                .txtPayWM.Text = Me.cboLastPayPeriod.Text

                .ShowDialog()

                ' On a failed check, the P11 tax box is overwritten with the form's CalculatedTax
                ' in the currency format and right-aligned, and the form's flag is cleared.
                If .P45CheckPassed = False Then

                    Call DisplayValidationMessage("The P45 tax for this employee is incorrect." & _
                            vbCrLf & "The employee's P11 tax has been set to the calculated tax.")

                    Me.txtP11Tax.Text = Format(Me.CalculatedTax, Me.mstr_CURRENCY_FORMAT)
                    Me.txtP11Tax.TextAlign = HorizontalAlignment.Right
                    Me.P45CheckPassed = False
                Else
                    Me.P45CheckPassed = True
                End If

                .Dispose()
            End With
        End If

        ' Replaces the global pay frequency set from the combo at the start with the value
        ' ReturnPayFrequency gives for the stored employee.
        gobjGlobalData.PayFrequency = ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, "")

        frmP45Check = Nothing

        Return Me.P45CheckPassed

lpzP45Check:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.P45Check"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reloads the tax districts and rebuilds the combo. If there is a previous employment, it
    ''' selects the district whose item data matches the first employment's FKTaxDistrict. The
    ''' collection is 1-based, so Item(1) is the first entry. The result is True whenever no error
    ''' is raised, even when a populate step returns False.
    ''' </summary>
    Public Function RefreshTaxDistricts() As Boolean

        Dim intCount As Integer
        Dim i As Integer


        On Error GoTo ErrHandler

        If PopulateTaxDistricts() = True Then
            If PopulateTaxDistrictCombo() = True Then
                If cboTaxDistrict.Items.Count > 0 Then
                    If mcolPreviousEmployments.Count > 0 Then
                        cboTaxDistrict.SelectedIndex = CInt(GetListIndexFromItemDataCbo(cboTaxDistrict, mcolPreviousEmployments.Item(1).FKTaxDistrict))
                    End If

                End If
            End If
        End If

        RefreshTaxDistricts = True

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.RefreshTaxDistricts"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

    ''' <summary>
    ''' Runs when focus enters the button, for example by tabbing, and moves the tab control on to
    ''' the next page.
    ''' </summary>
    Private Sub cmdTaxMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTaxMoveNext.Enter
        With Me.tabEmployee
            .SelectedIndex = .SelectedIndex + 1
        End With
    End Sub

    ''' <summary>
    ''' Discards the pending AEO edit. If the employee has AEOs, the current one is redisplayed.
    ''' Otherwise the edit line is cleared. The AEO edit is no longer dirty, but the form as a whole
    ''' is marked dirty.
    ''' </summary>
    Private Sub cmdUndoAEO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoAEO.Click

        On Error GoTo ErrHandler


        If mcolEmployeeAEOs.Count > 0 Then
            Call PopulateCurrentAEO()
        Else
            Call ClearEditLineAEO()
            Me.cboOrderType.Focus()
        End If

        DirtyAEO = False
        Call EnableListViewButtons()

        Me.lvwAEO.Focus()

        Me.Dirty = True

        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdUndoAEO_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Clears both pension fund types and reloads them from the stored data, then re-enables the
    ''' pension Move Next button.
    ''' </summary>
    Private Sub cmdUndoPension_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoPension.Click

        On Error GoTo ErrHandler

        Call ClearPensionFund(modEnums.qgPensionFundType.qgPensionBoth)
        Call PopulatePensionFunds()

        DirtyPension = False

        Me.cmdPensionMoveNext.TabStop = True
        Me.cmdPensionMoveNext.Enabled = True

        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdUndoPay_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Discards the pending pay rate edit. If pay history exists, the current history row is
    ''' redisplayed. Otherwise the edit line is cleared and focus goes to pay frequency first.
    ''' </summary>
    Private Sub cmdUndoRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoRate.Click

        On Error GoTo ErrHandler

        If mcolPayHistorys.Count > 0 Then
            Call PopulateCurrentPayHistory()
        Else
            Call ClearEditLinePayRate()
            Me.cboPayFrequency.Focus()
        End If

        DirtyPayRate = False
        Dirty = True
        Me.lvwPayHistory.Focus()

        Call EnableListViewButtons()
        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdUndoRate_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Asks for confirmation before closing when the form has unsaved changes. On "Yes" it releases
    ''' the record lock and resets or repopulates the form. On "No" it cancels the close.
    ''' </summary>
    Private Sub frmEmployeeChanges_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim intYesNoCancelResponse As Integer
        Dim strMessage As String
        Dim dtmLockDate As Date
        Dim strUserName As String

        On Error GoTo ErrHandler

        ' Any close whose reason is None is refused outright.
        If e.CloseReason = CloseReason.None Then
            e.Cancel = True
            Exit Sub
        End If

        If Me.Dirty = True Then

            strMessage = "Are you sure you want to lose the changes you have made to this employee ?"
            intYesNoCancelResponse = MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

            If intYesNoCancelResponse = MsgBoxResult.Yes Then

                If Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                    strUserName = gobjGlobalData.CurrentUser.UserName
                    ' In update mode the employee's record lock is released. If the unlock fails,
                    ' strUserName and dtmLockDate come back by reference and are shown in the
                    ' warning. The employee object's lock fields are left as they are.
                    If Me.LockUnlockEmployee(CInt(Me.mobjEmployee.PKEmployee), clsQTACBL.TorteTecRecLockEnum.qgRecUnLock, strUserName, dtmLockDate) Then
                        With Me.mobjEmployee
                            .Locked = False
                            .LockedBy = ""
                            .LockedDate = DateNotDefined()
                        End With
                    Else
                        Call DisplayWarningMessage("Employee record was locked by " & strUserName & " at " & dtmLockDate & ".")
                    End If

                End If

                ' A new employee that was abandoned in insert mode is replaced by the selected
                ' existing employee, so the form reopens on valid data. If no employee is
                ' selected, the controls are cleared and defaults restored.
                If Me.mrstEmployeesForCompanys.RecordCount > 0 And Me.cboEmployee.SelectedIndex >= 0 Then

                    'repopulate the employee data so that next time the form is shown,
                    'all the data is correct 
                    If Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
                        Call PopulateCurrentEmployee()

                    End If
                Else
                    Me.Populated = False
                    Call ClearControls(Me)
                    Call SetDefaultValues()
                End If

                Call TidyForm()

                e.Cancel = False

            Else
                e.Cancel = True
            End If

        Else 'if no changes to be lost

            Call TidyForm()

        End If

        Exit Sub

' Errors are shown here, not raised, so an error does not escape the closing event. The close then
' goes ahead unless e.Cancel was already set.
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.Form_Unload"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub frmEmployeeChanges_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        ' All form set-up is done in Initialise. An error there is shown in a message and the form
        ' still loads.
        Call Initialise()

        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.Form_Load"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Starts adding a new employee if the licence allows it. Otherwise it shows an information
    ''' message.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

        On Error GoTo lpzAddNew

        Dim strMessage As String

        ' The locked-record message flag is reset so that messages can show again for the new
        ' record.
        mblnEmployeeLockedMessage = False

        ' Check how many employees can be added based on licensing.
        If CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8599 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8699 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8694 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7599 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7699 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7599 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7699 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8999 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7999 _
            Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7604 _
            Or CInt((gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)) = 7999 _
            Or CInt((gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)) = 7606 _
            Or gobjGlobalData.DemoMode = True _
            Or gobjVELRERIX.TorteTecSelectEntityCount("Employee", True) < gobjGlobalData.MaxEmployees Then

            Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)

            ' The global current employee is replaced with a blank clsEmployee after the form has
            ' switched to add-new mode.
            gobjGlobalData.CurrentEmployee = Nothing
            gobjGlobalData.CurrentEmployee = New clsEmployee
        Else
            strMessage = "The maximum number of employees has been reached for the current license."
            Call DisplayInformationMessage(strMessage)
        End If

        Exit Sub

lpzAddNew:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdAddNew_Click"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Fills the Add Department combo with the company's departments and selects the first one. It
    ''' returns the select call's result.
    ''' </summary>
    Private Function PopulateDepartments(ByVal vlngPKCompany As Integer) As Boolean

        Dim blnPopulateSucceeded As Boolean
        Dim cswOldCursor As Cursor
        Dim colDepartments As clsDepartments
        Dim objDepartment As clsDepartment

        On Error GoTo ErrHandler

        cswOldCursor = Cursor.Current
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        colDepartments = New clsDepartments
        blnPopulateSucceeded = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, colDepartments)

        ' The combo is cleared even when the select fails, so a failed load leaves it empty, not
        ' holding stale departments.
        cboAddDepartment.Items.Clear()

        If blnPopulateSucceeded = True Then
            For Each objDepartment In colDepartments.CollectionObj
                'modified next if...then statement: 
                'changed from objDepartment.DepartmentName = vbNullString
                'to objDepartment.DepartmentName = "" ie same as existing load functions
                'after objDepartments.select function.   (no pk)
                If objDepartment.DepartmentName = "" Then
                    ' A department with an empty name is listed as "(None)". It still carries its
                    ' PKDepartment as item data.
                    cboAddDepartment.Items.Add(New DataItem(objDepartment.PKDepartment, "(None)"))
                Else
                    cboAddDepartment.Items.Add(New DataItem(objDepartment.PKDepartment, objDepartment.DepartmentName))
                End If
            Next
            If cboAddDepartment.Items.Count > 0 Then
                cboAddDepartment.SelectedIndex = 0
            End If
        End If

        ' The saved cursor is restored here on the normal path. The error path raises without
        ' restoring it.
        Cursor.Current = cswOldCursor

        PopulateDepartments = blnPopulateSucceeded

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateDepartments"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
