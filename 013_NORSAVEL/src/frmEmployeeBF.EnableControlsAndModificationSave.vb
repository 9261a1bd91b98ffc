' Loads, edits and saves the brought-forward figures for one employee. The user picks the employee
' by name or staff number, sets the tax period, the payroll ID and up to three NI code columns.
' The change handlers set the Populated, Dirty, DirtyEmpBF and DirtyEmpBFNI flags, and those flags
' decide what gets written. ModificationActions sends a save request to ModificationSave, which
' checks the inputs and runs InsertData or UpdateData according to ModificationMode, then writes
' the last pay period, payroll ID and FPS flag onto the employee record. UpdateData does its
' writes inside one transaction, unlocks the employee record, and then commits or rolls back. Most
' procedures re-raise their errors, and replace the source with their own name when it equals
' NORSAVEL.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports NORSAVEL.modEnums
Partial Friend Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        'Purpose : Enables/Disables controls based on the state of the form.
        'Inputs  : vlngState       - the form state.
        'Outputs :

        On Error GoTo ErrLabel

        ' The default state lets the user pick an employee by name or by staff number, with Save
        ' off. The modification state disables both pickers so the selected employee cannot change
        ' while edits are pending, and turns Save on. Any other state value leaves the controls as
        ' they are.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                Me.cboEmployee.Enabled = True
                Me.cboStaffNumber.Enabled = True
                cmdSave.Enabled = False
                cmdClose.Enabled = True
            Case qgFormStateEnum.qgFormStateModification
                Me.cboEmployee.Enabled = False
                Me.cboStaffNumber.Enabled = False
                cmdSave.Enabled = True
                cmdClose.Enabled = True
        End Select

        Exit Sub

' Errors raised inside the project carry the source NORSAVEL, and this is replaced with the
' procedure name before re-raising, so the caller can see where the failure happened. Errors from
' any other source keep their original source text.
ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub EnableEmployerNI(ByVal vstrNICode As String)

        'Purpose : Enables/Disables the Employer's txt based on the NI code
        'Inputs  : vstrNICode           - The NI code
        'Outputs :

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.EnableEmployerNI"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    Private Sub TidyForm()

        'Purpose : Tidies up before unoading the form.
        'Inputs  :
        'Outputs :

        On Error GoTo ErrLabel

        ' Drops the form's reference to the loaded employee so it is not kept once the form
        ' unloads.
        mobjEmployee = Nothing

        Exit Sub

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    Private Function LockUnlockEmployee(ByVal vlngPKEmployee As Object, _
                                        ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, _
                                        ByRef rstrUserName As String, _
                                        ByRef rdtmLockDate As Date) As Boolean

        'Purpose : Locks/Unlocks the record
        'Inputs  : vlngPKEmployee       -   Employee to Un/Lock
        '          vlngAction           -   Un/Lock employee
        '          rstrUserName         -   Name of user who locked record
        '          rdtmLockDate         -   Date/time of lock
        'Outputs : 

        On Error GoTo ErrLabel

        Dim lobjEmployees As New VELRERIX.clsEmployees
        Dim lblnOK As Boolean
        Dim strUserName As String

        ' The name and date are passed ByRef, so values set by TorteTecLockUnlockEmployee reach the
        ' caller.
        lblnOK = gobjVELRERIX.TorteTecLockUnlockEmployee(vlngPKEmployee, vlngAction, rstrUserName, rdtmLockDate)
        ' The data layer's result is returned unchanged. When it is False, UpdateData puts the
        ' returned user name and lock date into its warning message.
        LockUnlockEmployee = lblnOK

        Exit Function

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.LockUnlockEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    Private Sub PopulateForm()

        'Purpose : Populates the complete form with currently selected Employeee
        'Inputs  : 
        'Outputs : When we are popluating the form we have to set the Populated property to true
        '          or we won't get the fields populating automatically but we will carry out
        '          modifications on the form.

        On Error GoTo ErrLabel


        ' When STGreaterThanPT is set, the band labels run LEL, PT, ST, UEL; otherwise ST comes
        ' before PT. For example, with the flag False the labels read LEL to ST, ST to PT, PT to
        ' UEL, and the button names the LEL to PT earnings.
        If gobjGlobalData.STGreaterThanPT = True Then
            cmdLELtoPTEarnAvail.Text = "Only PT to UEL Earnings available"
            lblBand2.Text = "LEL to PT"
            lblBand3.Text = "PT to ST"
            lblBand4.Text = "ST to UEL"
        Else
            lblBand2.Text = "LEL to ST"
            lblBand3.Text = "ST to PT"
            lblBand4.Text = "PT to UEL"
            cmdLELtoPTEarnAvail.Text = "Only LEL to PT Earnings available"
        End If

        PopulateEmployeeCombo()

        PopulateTaxPeriodCombo()

        ' All three NI code columns get the same lookup list, so any code can be picked in any
        ' column. The change handlers then stop the same code being used in two columns.
        PopulateLookupCombos(qgLookupsEnum.qgLkupNICode, cboNICode(0), False, False)
        PopulateLookupCombos(qgLookupsEnum.qgLkupNICode, cboNICode(1), False, False)
        PopulateLookupCombos(qgLookupsEnum.qgLkupNICode, cboNICode(2), False, False)

        Exit Sub

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    Private Function PopulateLevelCombos() As Boolean

        'Purpose : Populates the Departmemnt/Division/Location combos.
        'Inputs  :
        'Outputs :

        On Error GoTo ErrLabel

        Dim lobjControl As System.Windows.Forms.ComboBox
        Dim lcboLevel As System.Windows.Forms.ComboBox
        Dim lcurCursor As Cursor

        ' The current cursor is saved and put back after the loop, so the wait cursor only shows
        ' while the combos are being filled.
        lcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Walks the form's direct child controls. Each combo other than cboEmployee is refilled
        ' with four entries: (None), Division, Department and Location, with IDs 0 to 3 in that
        ' order.
        For Each lobjControl In Me.Controls

            If TypeOf lobjControl Is System.Windows.Forms.ComboBox Then

                lcboLevel = lobjControl

                If lobjControl.Name <> "cboEmployee" Then


                    With lcboLevel
                        .Items.Clear()
                        .Items.Add(New DataItem(0, "(None)"))
                        .Items.Add(New DataItem(1, "Division"))
                        .Items.Add(New DataItem(2, "Department"))
                        .Items.Add(New DataItem(3, "Location"))
                    End With


                End If

                lcboLevel = Nothing

            End If

        Next lobjControl
        Cursor.Current = lcurCursor

        Exit Function

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateLevelCombos"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCurrentEmployeeDetails() As Boolean

        'Purpose : Populates the various fields from the current Employee
        '          record 
        'Inputs  :
        'Outputs :

        On Error GoTo ErrLabel

        Exit Function

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateCurrentEmployeeDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        On Error GoTo ErrLabel

        Dim lblnOK As Object

        ' Save changes sets ChangesSaved and clears Dirty only when ModificationSave reports
        ' success, so a failed save leaves the form dirty and the user can retry. Close hands off
        ' to the form's own close.
        Select Case vlngAction
            Case qgModificationActionEnum.qgModActSetNothing
                'Nothing to do .....

            Case qgModificationActionEnum.qgModActSaveChanges
                lblnOK = ModificationSave()

                If lblnOK = True Then
                    ChangesSaved = True
                    Dirty = False
                End If

            Case qgModificationActionEnum.qgModActDontSaveChanges
                'Nothing to do, as close form unloads any changes.

            Case qgModificationActionEnum.qgModActClose
                Me.Close()
        End Select

        Exit Sub

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Function ValidatePayrollID() As Boolean

        Dim strMessage As String

        ' Returns True when No is checked, or when Yes is checked and IsValidHMRCPayrollID accepts
        ' the text. With neither radio button checked it warns and returns False. The strMessage
        ' passed to the validator is the text shown in the warning.
        ValidatePayrollID = False
        strMessage = ""

        Try
            If radPayrollIDYes.Checked = True Then
                If IsValidHMRCPayrollID(txtPayrollID.Text, strMessage) = False Then
                    DisplayWarningMessage(strMessage)
                    ValidatePayrollID = False
                Else
                    ValidatePayrollID = True
                End If
            ElseIf radPayrollIDNo.Checked = True Then
                ValidatePayrollID = True
            Else
                DisplayWarningMessage("Select whether Payroll ID is known.")
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function ModificationSave() As Object

        'Purpose:   Will save both Employee and employeeBF - need to make sure that
        '           Employee is not locked when it is inserted/updated
        'Inputs:    
        'Outputs:   true/false with success/failure of transaction

        Dim lblnOK As Boolean
        Dim lblnInsert As Boolean
        Dim lcolEmployees As VELRERIX.clsEmployees
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim strMessage As String

        '=================================================================
        'Insert new record ?
        '=================================================================
        If mobjEmployeeBF Is Nothing Then
            ' No brought-forward record has been loaded, so the save is forced into insert mode
            ' whatever mode was set before.
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        End If

        lblnOK = True

        ' The checks run in order and stop at the first failure: tax period 0, then payroll ID,
        ' then gross pay and NI code. The write only proceeds when gross pay is numeric and above
        ' zero and the first NI column is not on its first entry. For example, a gross pay of 0,
        ' or NI column 0 left at its first item, shows the long explanatory message instead.
        If cboTaxPeriod.Text = "0" Then
            strMessage = "You must enter a value for " & lblBFTaxWM.Text
            DisplayWarningMessage(strMessage)
            lblnOK = False
        ElseIf ValidatePayrollID() = False Then
            lblnOK = False
        ElseIf IsNumeric(txtGrossPay.Text) AndAlso CDbl(txtGrossPay.Text) > 0 And cboNICode(0).SelectedIndex <> 0 Then

            Select Case ModificationMode
                Case qgModificationModeEnum.qgModificationModeInsert
                    lblnInsert = InsertData()
                    ' A successful insert or update reloads the current employee. A failure sets
                    ' lblnOK False, which skips the employee update below.
                    If lblnInsert = True Then PopulateCurrentEmployee() Else lblnOK = False

                Case qgModificationModeEnum.qgModificationModeUpdate
                    lblnInsert = UpdateData()
                    If lblnInsert = True Then PopulateCurrentEmployee() Else lblnOK = False

            End Select


        Else
            strMessage = "This form is only for setting accumulated employee data " & vbNewLine &
            "either from a manual or computerised system. " & vbNewLine & vbNewLine &
            "It is not for starting an employee part way through the year,  " & vbNewLine &
            "for that use either the start at Pay Month text box " & vbNewLine &
            "on the Pay Rates tab of Employee Maintenance " & vbNewLine &
            "or use Pay at week and Tax at week on the main form."
            DisplayWarningMessage(strMessage)
            lblnOK = False
        End If

        If lblnOK = True Then
            lcolEmployees = New VELRERIX.clsEmployees
            ' The employee is read again by key into a new collection, rather than reusing
            ' mobjEmployee, and the first item is the record that gets changed and written back.
            lblnOK = gobjVELRERIX.TorteTecSelectEntity("Employee",
                                                      mobjEmployee.PKEmployee,
                                                      lcolEmployees)

            If lblnOK = True Then
                lobjEmployee = lcolEmployees(1)


                ' Both the last pay period and the last tax period take the brought-forward
                ' period; for example, choosing 6 sets both to 6. A blank or 0 period leaves them
                ' unchanged. A blank benefits box leaves TaxableBenefitsYTD unchanged.
                If cboTaxPeriod.Text <> "0" And cboTaxPeriod.Text <> "" Then
                    lobjEmployee.LastPayWM = CInt(cboTaxPeriod.Text)
                    lobjEmployee.LastTaxWM = CInt(cboTaxPeriod.Text)
                    lobjEmployee.LastPayStatus = 3  '3 = updated but W as tax actual is starting figure given by employer so can not recalc
                    'BL to work out LastPayDate and LastTaxDate
                    If txtTaxableBenefits.Text.Trim.Length > 0 Then
                        lobjEmployee.TaxableBenefitsYTD = CDbl(txtTaxableBenefits.Text)
                    End If
                End If

                ' FPSSubmitted is set on every save that reaches this point, whatever period was
                ' chosen.
                lobjEmployee.FPSSubmitted = True

                ' An empty payroll ID leaves the stored IRPRNumber as it was. When No is checked,
                ' OldIRPRNo is set to a fixed marker string instead.
                If txtPayrollID.Text.Length > 0 Then
                    lobjEmployee.IRPRNumber = txtPayrollID.Text
                End If
                lobjEmployee.OldPayrollIDUnknown = radPayrollIDNo.Checked
                If lobjEmployee.OldPayrollIDUnknown = True Then
                    lobjEmployee.OldIRPRNo = "NewToTALMEVIK"
                End If

                lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee)

            End If

        End If

        ' The Boolean result is returned as an Object; ModificationActions compares it with True.
        ModificationSave = lblnOK

    End Function


    Private Function UpdateData() As Boolean

        'Purpose : Updates the Employee object with any changed values
        '          and then updates the Employee.
        'Inputs  :
        'Outputs : 

        On Error GoTo ErrLabel

        Dim lblnContinue As Boolean
        Dim lblnOK As Boolean
        Dim dtmLockDate As Date
        Dim strMessage As String
        Dim strUserName As String
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim lobjItemData As DataItem
        Dim lintPKEmployee As Integer
        Dim lobjPays As VELRERIX.clsPays
        Dim lobjPay As VELRERIX.clsPay
        Dim lintPKPay As Integer
        Dim lstrMessage As String = ""
        Dim lblnInTransaction As Boolean
        Dim lintErrNumber As Integer
        Dim lstrErrSource As String
        Dim lstrErrDescription As String

        ' Every write below shares one transaction. lblnInTransaction tells the error handler
        ' whether a rollback and unlock are still needed.
        lblnOK = gobjVELRERIX.TorteTecBeginTransaction
        lblnInTransaction = lblnOK
        If lblnOK = True Then
            ' Only the parts flagged by the change handlers are written: DirtyEmpBF for the tax
            ' period record and DirtyEmpBFNI for the NI columns. Each step runs only if all the
            ' steps before it succeeded.
            If DirtyEmpBF = True Then
                lblnOK = UpdateEmployeeBF(mobjEmployeeBF.PKEmployeeBF)
            End If


            If DirtyEmpBFNI = True And lblnOK = True Then
                ' The NI rows are keyed by the employee ID held in the selected cboEmployee item,
                ' not by mobjEmployee.
                lobjItemData = cboEmployee.Items(cboEmployee.SelectedIndex)
                lintPKEmployee = lobjItemData.ID
                lblnOK = UpdateEmployeeBFNIs(lintPKEmployee)
            End If

            If lblnOK = True Then
                lobjPays = New VELRERIX.clsPays
                lblnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(mobjEmployee.PKEmployee, lobjPays)

                ' Only the first pay whose status is not 4 is updated, and the loop then stops. If
                ' pays exist but all have status 4, nothing is written here and lblnOK keeps the
                ' result of the select. With no pays at all, a new pay and its NI details are
                ' inserted for the chosen period.
                If lobjPays.Count > 0 Then
                    For Each lobjPay In lobjPays.CollectionObj
                        If lobjPay.PayStatus <> 4 Then
                            lblnOK = UpdatePayandPayNIDetails(mobjEmployee.PKEmployee, mobjEmployee, cboTaxPeriod.Text, lobjPay.PKPay)
                            Exit For
                        End If
                    Next lobjPay
                Else
                    lblnOK = InsertPayandPayNIDetails(mobjEmployee.PKEmployee, mobjEmployee, cboTaxPeriod.Text)
                End If
            End If

            If lblnOK = False Then
                lstrMessage = "Employee could not be updated"
            Else
                ' Holiday credits are only updated when the global data marks the setup as Bureau
                ' or Specialist.
                If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
                    lblnOK = UpdateHolCreditsDetails(mobjEmployee)
                    If lblnOK = False Then
                        lstrMessage = "Employee could not be updated"
                    End If
                End If
            End If

            ' The unlock runs whether or not the writes succeeded. It uses the selected employee's
            ' ID, or 0 when nothing is selected. Its result never changes lblnOK, so a failed
            ' unlock only shows a warning with the lock holder and date, and does not cause a
            ' rollback.
            strUserName = gobjGlobalData.CurrentUser.UserName
            If cboEmployee.SelectedIndex >= 0 Then
                lobjItemData = cboEmployee.Items(cboEmployee.SelectedIndex)
                lintPKEmployee = lobjItemData.ID
            Else
                lintPKEmployee = 0
            End If
            lblnContinue = LockUnlockEmployee(lintPKEmployee, VELRERIX.clsQTACBL.TorteTecRecLockEnum.UnLock, strUserName, dtmLockDate)
            If lblnContinue = True Then
                With mobjEmployee
                    .Locked = False
                    .LockedBy = ""
                    .LockedDate = DateNotDefined()
                End With
            Else
                strMessage = "Employee record was locked by " _
                                    & strUserName & " at " _
                                    & dtmLockDate & "."
                DisplayWarningMessage(strMessage)
            End If

            ' lblnOK decides between commit and rollback. If either call fails, the result becomes
            ' False and lstrMessage is set to the message shown below.
            If lblnOK = True Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    lstrMessage = "Failed to commit transaction"
                    lblnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    lstrMessage = "Failed to rollback the transaction"
                    lblnOK = False
                End If
            End If
            lblnInTransaction = False
        Else
            lstrMessage = "Failed to open transaction"
        End If

        ' A message is shown only on failure, and it is the last one set. A failed unlock leaves
        ' lstrMessage unchanged, having already warned.
        If lblnOK = False Then DisplayInformationMessage(lstrMessage)
        UpdateData = lblnOK
        Exit Function

ErrLabel:
        ' The error details are copied first because the rollback and unlock calls can overwrite
        ' Err. They are restored before the source is adjusted and the error re-raised.
        If lblnInTransaction = True Then
            lintErrNumber = Err.Number
            lstrErrSource = Err.Source
            lstrErrDescription = Err.Description
            lblnOK = gobjVELRERIX.TorteTecRollbackTransaction
            If Not mobjEmployee Is Nothing Then
                lblnOK = LockUnlockEmployee(mobjEmployee.PKEmployee, VELRERIX.clsQTACBL.TorteTecRecLockEnum.UnLock, strUserName, dtmLockDate)
            End If
            Err.Number = lintErrNumber
            Err.Source = lstrErrSource
            Err.Description = lstrErrDescription
        End If
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.UpdateData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Any click on these two check boxes marks the form as having unsaved changes.
    ''' </summary>
    Private Sub chkSortByTaxPeriod_Click()
        Me.Dirty = True
    End Sub

    Private Sub chkTreeViewDisplayOrder_Click()
        Me.Dirty = True
    End Sub

    Private Sub cboNICode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICode.TextChanged

        'Purpose : Enables/disables controls as appropriate
        'Inputs  : 
        'Outputs :
        Dim lintIndex As Short

        ' Finds which column of the NI code control array raised the event. All later reads and
        ' writes use that column.
        lintIndex = cboNICode.GetIndex(CType(eventSender, System.Windows.Forms.ComboBox))

        On Error GoTo ErrLabel


        ' While Populated is False, the form is being filled from stored data, so no column is
        ' cleared and no dirty flag is set.
        If Populated = True Then

            ' (None) clears the column's figures and disables it. X also clears and disables it,
            ' but passes True to ClearBFNI. Any other code enables the column.
            If cboNICode(lintIndex).Text = "(None)" Then
                ClearBFNI(lintIndex, False)
                EnableBFNIControls(False, lintIndex)
            ElseIf cboNICode(lintIndex).Text = "X" Then
                ClearBFNI(lintIndex, True)
                EnableBFNIControls(False, lintIndex)
            Else
                EnableBFNIControls(True, lintIndex)
            End If

            Dirty = True
            DirtyEmpBFNI = True

            'make sure NI code not already used in another column
            If lintIndex = 0 Then
                ' A code already shown in another column resets this one to its first entry and
                ' tells the user. (None) may appear in any number of columns. For example, picking
                ' A in column 0 while column 2 holds A sets column 0 back.
                If (cboNICode(lintIndex).Text = cboNICode(1).Text Or cboNICode(lintIndex).Text = cboNICode(2).Text) And cboNICode(lintIndex).Text <> "(None)" Then
                    cboNICode(lintIndex).SelectedIndex = 0
                    DisplayInformationMessage("NI code letter already used in another column.")
                End If
            ElseIf lintIndex = 1 Then
                If (cboNICode(lintIndex).Text = cboNICode(0).Text Or cboNICode(lintIndex).Text = cboNICode(2).Text) And cboNICode(lintIndex).Text <> "(None)" Then
                    cboNICode(lintIndex).SelectedIndex = 0
                    DisplayInformationMessage("NI code letter already used in another column.")
                End If
            ElseIf lintIndex = 2 Then
                If (cboNICode(lintIndex).Text = cboNICode(0).Text Or cboNICode(lintIndex).Text = cboNICode(1).Text) And cboNICode(lintIndex).Text <> "(None)" Then
                    cboNICode(lintIndex).SelectedIndex = 0
                    DisplayInformationMessage("NI code letter already used in another column.")
                End If
            End If

        End If


        'check if any NI code not equal to None or to NI so can Enable Earnings at LEL button. 
        'If selected to NI has already selected some earnings in a higher band. Need to change back to none.
        'If Earnings is not enabled then the saved BF earnings will not display.
        If cboNICode(lintIndex).Text = "X" Then
            ' For X, the column's NI totals become 0.00 and the LEL to PT earnings button is first
            ' turned off. It is turned back on if any column, checked one by one, holds a code
            ' other than (None) or X.
            SetBackgroundBFNIControls(True, lintIndex)
            EnableBFNIControls(False, lintIndex)
            Me.txtTotalNI(lintIndex).Text = "0.00"
            Me.txtEmployeeNI(lintIndex).Text = "0.00"
            Me.txtEmployerNI(lintIndex).Text = "0.00"

            Me.cmdLELtoPTEarnAvail.Enabled = False

            For intIncrement As Int64 = 0 To Me.cboNICode.UBound
                If (Me.cboNICode(intIncrement).Text <> "(None)" And Me.cboNICode(intIncrement).Text <> "X") Then
                    Me.cmdLELtoPTEarnAvail.Enabled = True
                End If
            Next
        Else
            SetBackgroundBFNIControls(False, lintIndex)
            If cboNICode(lintIndex).Text <> "(None)" Then
                Me.cmdLELtoPTEarnAvail.Enabled = True
            End If
        End If

        ' For code C, the employee NI box is disabled while the employer NI box is enabled.
        If cboNICode(lintIndex).Text = "C" Then
            Me.txtEmployeeNI(lintIndex).Enabled = False
            Me.txtEmployerNI(lintIndex).Enabled = True
        End If

        Exit Sub

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.cboNICode_Change"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cboNICode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICode.SelectedIndexChanged

        'Purpose : Enables/disables controls as appropriate
        'Inputs  : 
        'Outputs :
        Dim lintIndex As Short
        Dim lblnChanged As Boolean

        lintIndex = cboNICode.GetIndex(CType(eventSender, System.Windows.Forms.ComboBox))
        lblnChanged = False

        On Error GoTo ErrLabel


        If Populated = True Then

            If cboNICode(lintIndex).Text = "(None)" Then
                ClearBFNI(lintIndex, False)
                EnableBFNIControls(False, lintIndex)
            Else
                EnableBFNIControls(True, lintIndex)
            End If

            Dirty = True
            DirtyEmpBFNI = True

            'make sure NI code not already used in another column
            Populated = False
            ' Populated is cleared around the duplicate check. Resetting SelectedIndex to 0
            ' re-enters this handler, and with the flag off that second pass skips the clear,
            ' enable and dirty steps.
            If lintIndex = 0 Then
                If (cboNICode(lintIndex).Text = cboNICode(1).Text Or cboNICode(lintIndex).Text = cboNICode(2).Text) And cboNICode(lintIndex).Text <> "(None)" Then
                    cboNICode(lintIndex).SelectedIndex = 0
                    DisplayInformationMessage("NI code letter already used in another column.")
                End If
            ElseIf lintIndex = 1 Then
                If (cboNICode(lintIndex).Text = cboNICode(0).Text Or cboNICode(lintIndex).Text = cboNICode(2).Text) And cboNICode(lintIndex).Text <> "(None)" Then
                    cboNICode(lintIndex).SelectedIndex = 0
                    DisplayInformationMessage("NI code letter already used in another column.")
                End If
            ElseIf lintIndex = 2 Then
                If (cboNICode(lintIndex).Text = cboNICode(0).Text Or cboNICode(lintIndex).Text = cboNICode(1).Text) And cboNICode(lintIndex).Text <> "(None)" Then
                    cboNICode(lintIndex).SelectedIndex = 0
                    DisplayInformationMessage("NI code letter already used in another column.")
                End If
            End If
            Populated = True

        End If


        'check if any NI code not equal to None or to X so can Enable Earnings at LEL button. 
        'If selected to NI has already selected some earnings in a higher band. Need to change back to none.
        'If Earnings is not enabled then the saved BF earnings will not display.
        If cboNICode(lintIndex).Text = "X" Then
            SetBackgroundBFNIControls(True, lintIndex)
            EnableBFNIControls(False, lintIndex)
            ' Populated is cleared while ClearBFNI runs, so handlers that check Populated treat
            ' the emptied fields as population rather than user edits.
            Populated = False
            ClearBFNI(lintIndex, True)
            Populated = True

            Me.cmdLELtoPTEarnAvail.Enabled = False

            For intIncrement As Integer = 0 To Me.cboNICode.UBound
                If (Me.cboNICode(intIncrement).Text <> "(None)" And Me.cboNICode(intIncrement).Text <> "X") Then
                    Me.cmdLELtoPTEarnAvail.Enabled = True
                End If
            Next
        Else
            ' For code C, this handler also sets the employee NI text to 0.00 before disabling it.
            ' The TextChanged handler only changes the enabled state.
            If cboNICode(lintIndex).Text = "C" Then
                Me.txtEmployeeNI(lintIndex).Text = "0.00"
                Me.txtEmployeeNI(lintIndex).Enabled = False
                Me.cmdLELtoPTEarnAvail.Enabled = True
            End If
        End If

        ' Any code other than X restores the normal background, and any code other than (None) or
        ' X turns the earnings button on.
        If cboNICode(lintIndex).Text <> "X" Then SetBackgroundBFNIControls(False, lintIndex)
        If cboNICode(lintIndex).Text <> "(None)" And cboNICode(lintIndex).Text <> "X" Then
            Me.cmdLELtoPTEarnAvail.Enabled = True
        End If

        Exit Sub

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.cboNICode_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cboStaffNumber_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStaffNumber.SelectedIndexChanged

        'Purpose : Based on the staff number selected in this cbo we will try to select a corresponding employee 
        '          in the employee cbo and start the populate form.
        'Inputs  : 
        'Outputs : 

        On Error GoTo ErrLabel

        Dim lobjItemData As DataItem
        Dim lintCurrentEmployee As Long

        With Me.cboStaffNumber
            ' The staff number item's ID is the employee key. The employee combo is moved to the
            ' entry with the same ID found by GetListIndexFromItemDataCbo.
            lobjItemData = .Items(Me.cboStaffNumber.SelectedIndex)
            lintCurrentEmployee = CLng(lobjItemData.ID)
            cboEmployee.SelectedIndex = GetListIndexFromItemDataCbo(cboEmployee, lintCurrentEmployee)

        End With

        Exit Sub

ErrLabel:
        With VB.Err

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.cboStaffNumber_click"
            End If
            ' Unlike most procedures here, this handler shows the error instead of re-raising it,
            ' so the error stays inside the event handler.
            DisplayErrorMessage(VB.Err)
        End With

    End Sub

    Private Sub cboTaxPeriod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxPeriod.TextChanged
        ' Both TextChanged and SelectedIndexChanged set the flags, so a typed period and a picked
        ' one both mark the brought-forward record for update. While the form is being populated,
        ' neither flag changes.
        If Populated = True Then
            Dirty = True
            DirtyEmpBF = True
        End If

    End Sub

    Private Sub cboTaxPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxPeriod.SelectedIndexChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBF = True
        End If

    End Sub
End Class
