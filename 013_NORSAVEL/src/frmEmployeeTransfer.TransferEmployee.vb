' Moves an employee into another company by inserting a new employee record built from the
' existing one. In "leavers" mode it also closes the old record as left. The text-box handlers
' filter keystrokes in the pay-period start boxes, and EnableControls decides when the Transfer
' button and the leaver-only inputs are live. TransferEmployee reads the form's mcolDepartments,
' mcolDivisions and mcolLocations collections of "old:new" key pairs, so these must be filled
' before it runs. CopyCompanyAdditions fills mcolAddtionsDeductions in the same pair format and
' calls InsertGeneralLedger to find or create each ledger in the target company.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

    Private Sub txtMonthlyStart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMonthlyStart.Enter
        ' Selecting the contents on entry lets the user overwrite the period number by typing
        ' rather than having to delete it first.
        modGeneric.SelectText(txtMonthlyStart, 0)
    End Sub
    Private Sub txtMonthlyStart_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMonthlyStart.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' ValidDigit returns the key code to accept, or 0 to reject it; the two flags are passed
        ' as they stand, and the weekly box uses the same pair.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zero code means the key was rejected, so Handled stops the text box from inserting the
        ' Chr(0) written back above.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMonthlyStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMonthlyStart.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' ValidateControl checks the control by its name string, so renaming the control also
        ' means changing this literal; a False result cancels and keeps focus in the box.
        Cancel = Not ValidateControl("txtMonthlyStart")
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtWeeklyStart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeeklyStart.Enter
        modGeneric.SelectText(txtWeeklyStart, 0)
    End Sub
    ''' <summary>
    ''' Filters keys the same way as the monthly box, so only characters ValidDigit accepts reach
    ''' CInt in TransferEmployee.
    ''' </summary>
    Private Sub txtWeeklyStart_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWeeklyStart.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Function EnableControls() As Boolean

        On Error GoTo ErrLabel

        ' Both a target company and at least one selected employee are needed before the mode is
        ' looked at; if either is missing the button is always disabled.
        If cboCompanys.Text <> "" And lstEmployees.SelectedItems.Count > 0 Then
            ' Leavers mode also needs a transfer date that differs from the empty mask, while
            ' year-to-date mode enables the button whatever the date holds. For example, leavers
            ' mode with a blank date leaves the button disabled.
            If radLeavers.Checked And mecTransferDate.Text <> DateEmpty() Then
                cmdTransfer.Enabled = True
            Else
                If radYearToDate.Checked Then
                    cmdTransfer.Enabled = True
                Else
                    cmdTransfer.Enabled = False
                End If
            End If
        Else
            cmdTransfer.Enabled = False
        End If

        ' The date, the TUPE box and the four start-period boxes are editable only in leavers
        ' mode, because TransferEmployee reads them only when radLeavers is checked.
        If radLeavers.Checked = True Then
            ShowControlColourControl(mecTransferDate, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkTUPETransfer, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtWeeklyStart, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txt2WeeklyStart, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txt4WeeklyStart, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtMonthlyStart, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourControl(mecTransferDate, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkTUPETransfer, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtWeeklyStart, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txt2WeeklyStart, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txt4WeeklyStart, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtMonthlyStart, qgControlTypeEnum.qgControlTypedisplay)
        End If

        Exit Function

ErrLabel:
        ' An error raised inside this project gets this routine's label as its source, while
        ' errors from other libraries keep theirs; the error is then rethrown to the caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True on success. rlngTargetPKEmployee receives the key of the inserted employee, and
    ''' rblnMonthly becomes True only in leavers mode when the pay frequency falls to the monthly
    ''' branch; otherwise it is left as the caller passed it.
    ''' </summary>
    Public Function TransferEmployee(ByVal vlngSourcePKEmployee As Integer, ByRef rlngTargetPKEmployee As Integer, ByVal vlngPKCompany As Integer, ByVal vdtmTransferDate As Date, ByRef rblnMonthly As Boolean) As Boolean

        'Had to re-write to replace 9 days after the leaver date with the transfer date.
        Dim lobjSource As clsEmployees
        Dim lobjEmployee As clsEmployee
        Dim lobjEmployeeBF As clsEmployeeBF, lobjEmployeeBFNI As clsEmployeeBFNI
        Dim lobjCompanys As clsCompanys
        Dim lobjLUPayrollStatuss As clsLUPayrollStatuss
        Dim llngNewPKEmployee As Long, llngTemp As Long
        Dim lobjBankAccounts As clsBankAccounts
        Dim lintFKBankAccount As Integer
        Dim lintLastPayPeriodWM As Long
        Dim lobjPays As clsPays
        Dim lobjLastPayPeriod As clsPay
        Dim lobjTALMEVIKErrors As clsTALMEVIKErrors
        Dim sValue As String
        Dim lngTemp As Long
        Dim lintPos As Integer
        Dim lintCount As Integer
        Dim lintTemp As Integer
        Dim lintTempFKCompany As Long
        Dim lintFKLUPayrollStatus As Integer
        Dim frmLocalMain As frmMain
        Dim dtmOriginalJoinDate As Date

        On Error GoTo ErrLabel

        ' The main form is found by name among the open forms because its GetLatestPayPeriodObject
        ' is needed below to pick the last pay period.
        With Application.OpenForms
            'UPGRADE_WARNING: Couldn't resolve default property of object .Item. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            frmLocalMain = .Item("frmMain")
        End With

        lobjSource = New clsEmployees

        ' The select fills lobjSource with every employee row matching the key, so the Count below
        ' separates not found, found once and duplicate keys.
        TransferEmployee = gobjVELRERIX.TorteTecSelectEntity("Employee", vlngSourcePKEmployee, lobjSource)

        If TransferEmployee Then

            Select Case lobjSource.Count

                Case 0

                    DisplayInformationMessage("There is no Employee with this ID.")
                    TransferEmployee = False

                Case 1

                    lobjEmployee = lobjSource.Item(1)

                    'Used for the P45.
                    lintTempFKCompany = lobjEmployee.FKCompany

                    'First End-date the current Employee.
                    'Get the Left Payroll Status.
                    lobjLUPayrollStatuss = New clsLUPayrollStatuss
                    ' If the status table can't be read, lintFKLUPayrollStatus stays 0, and that 0
                    ' is written as the old record's status.
                    If SelectLUPayrollStatusRecords(lobjLUPayrollStatuss) Then
                        IdentifyLUPayrollStatusRecord("Left", lobjLUPayrollStatuss, lintFKLUPayrollStatus)
                    End If

                    'if radleavers is checked then the employee is being suspended and so the leave date needs to be updated on the first record.
                    If radLeavers.Checked Then
                        'Also set the Leave Date to be the TransferDate.
                        lobjEmployee.LeaveDate = vdtmTransferDate
                        'Move Status to be Left.
                        lobjEmployee.FKLUPayrollStatus = lintFKLUPayrollStatus
                        ' The original join date is captured before the same object is rewritten
                        ' with the new join date, so TUPE can later carry it over.
                        dtmOriginalJoinDate = lobjEmployee.JoinDate
                        ' The old record is saved as left before the object is reused for the new
                        ' employee; if this update fails the function returns False at once.
                        TransferEmployee = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee)
                        If Not TransferEmployee Then Exit Function

                        'Now get the Active Payroll Status.
                        If SelectLUPayrollStatusRecords(lobjLUPayrollStatuss) Then
                            ' The same collection is reloaded and the key now switches to the
                            ' Active status, which the new record takes below.
                            IdentifyLUPayrollStatusRecord("Active", lobjLUPayrollStatuss, lintFKLUPayrollStatus)
                        End If

                    End If

                    lobjPays = New clsPays

                    ' The pay history is read for the old employee's key, which the object still
                    ' holds. This result is overwritten by later calls.
                    TransferEmployee = gobjVELRERIX.TorteTecSelectPayForEmployee(lobjEmployee.PKEmployee, lobjPays)

                    ' May return Nothing when there is no pay history, and the P45 branch below
                    ' handles that case.
                    lobjLastPayPeriod = frmLocalMain.GetLatestPayPeriodObject(lobjPays)

                    'The new Employee will contain a new PK/ID in the database.

                    With lobjEmployee

                        'New Employee fields.
                        If radLeavers.Checked Then
                            .FKLUPayrollStatus = lintFKLUPayrollStatus
                            ' The new record starts the day after the transfer by adding one OLE
                            ' Automation day. For example, a transfer date of 31 March gives a
                            ' join date of 1 April.
                            .JoinDate = Date.FromOADate(vdtmTransferDate.ToOADate + 1)
                            .LastPayStatus = 0
                            ' The leave date copied from the old record is cleared, since the new
                            ' employee has not left.
                            .LeaveDate = DateNotDefined()
                        End If

                        If chkTUPETransfer.CheckState = CheckState.Checked Then
                            .TUPE = dtmOriginalJoinDate
                        End If

                        ' A Date compared with Nothing tests for the default value, which is
                        ' replaced with the project's not-defined date.
                        If .JoinDate = Nothing Then .JoinDate = DateNotDefined()
                        .DirectorDate = DateNotDefined()
                        ' Setting the target company last means the lookups below for that company
                        ' apply to the new record.
                        .FKCompany = vlngPKCompany

                        'Copy the dependent CSV values.
                        If Not mcolDepartments Is Nothing Then
                            For lintCount = 1 To mcolDepartments.Count
                                ' Each entry is "oldKey:newKey". For "12:47", InStr gives 3, the
                                ' left 2 characters give 12 and the right 5 - 3 = 2 characters
                                ' give 47. The loop stops at the first match, so a later entry
                                ' keyed on the new value does not remap it again.
                                sValue = mcolDepartments(lintCount)
                                lintPos = InStr(1, sValue, ":")
                                If CInt(LeftString(sValue, lintPos - 1)) = .FKDepartment Then
                                    .FKDepartment = CInt(RightString(sValue, Len(sValue) - lintPos))
                                    Exit For
                                End If
                            Next lintCount
                        End If
                        ' Divisions are remapped with the same "old:new" pairs, stopping at the
                        ' first key that matches the current one.
                        If Not mcolDivisions Is Nothing Then
                            For lintCount = 1 To mcolDivisions.Count
                                sValue = mcolDivisions(lintCount)
                                lintPos = InStr(1, sValue, ":")
                                If CInt(LeftString(sValue, lintPos - 1)) = .FKDivision Then
                                    .FKDivision = CInt(RightString(sValue, Len(sValue) - lintPos))
                                    Exit For
                                End If
                            Next lintCount
                        End If
                        ' Locations use the same scheme; when no pair matches, the old key is kept
                        ' unchanged.
                        If Not mcolLocations Is Nothing Then
                            For lintCount = 1 To mcolLocations.Count
                                sValue = mcolLocations(lintCount)
                                lintPos = InStr(1, sValue, ":")
                                If CInt(LeftString(sValue, lintPos - 1)) = .FKLocation Then
                                    .FKLocation = CInt(RightString(sValue, Len(sValue) - lintPos))
                                    Exit For
                                End If
                            Next lintCount
                        End If

                        ' With no last pay period the P45 totals keep their current values.
                        ' Otherwise the brought-forward and current taxable gross and tax are
                        ' added to them; for example, BFTaxGrs 1000 + TaxGrs 500 + P45GP 200 gives
                        ' 1700.
                        If radLeavers.Checked Then
                            If lobjLastPayPeriod Is Nothing Then
                                .P45GP = lobjEmployee.P45GP
                                .P45Tax = lobjEmployee.P45Tax
                            Else
                                .P45GP = lobjLastPayPeriod.BFTaxGrs + lobjLastPayPeriod.TaxGrs + lobjEmployee.P45GP
                                .P45Tax = lobjLastPayPeriod.BFTax + lobjLastPayPeriod.Tax + lobjEmployee.P45Tax
                            End If
                        End If

                        ' The TaxWM of the last item in the pay collection is taken as the last
                        ' pay period; it stays 0 when there are no pays, and it feeds the records
                        ' created for directors below.
                        If lobjPays.Count > 0 Then
                            lintLastPayPeriodWM = lobjPays.Item(lobjPays.Count).TaxWM
                        End If

                        ' The frequency is looked up with the old employee key. Weekly, 2-weekly
                        ' and 4-weekly each read their own box and anything else reads the monthly
                        ' box, setting all five period counters to the one typed period. For
                        ' example, "3" in the monthly box sets each counter to 3.
                        Select Case ReturnPayFrequency(.PKEmployee, "")
                            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                                If radLeavers.Checked Then
                                    ' CInt raises an error on an empty box, which the handler
                                    ' below rethrows, so the box for the employee's frequency must
                                    ' hold a number in leavers mode.
                                    .StartPayWM = CInt(txtWeeklyStart.Text)
                                    .CurTaxAtWM = CInt(txtWeeklyStart.Text)
                                    .CurTaxPeriodWM = CInt(txtWeeklyStart.Text)
                                    .LastPayWM = CInt(txtWeeklyStart.Text)
                                    .LastTaxWM = CInt(txtWeeklyStart.Text)
                                End If
                            Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                                If radLeavers.Checked Then
                                    .StartPayWM = CInt(txt2WeeklyStart.Text)
                                    .CurTaxAtWM = CInt(txt2WeeklyStart.Text)
                                    .CurTaxPeriodWM = CInt(txt2WeeklyStart.Text)
                                    .LastPayWM = CInt(txt2WeeklyStart.Text)
                                    .LastTaxWM = CInt(txt2WeeklyStart.Text)
                                End If
                            Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                                If radLeavers.Checked Then
                                    .StartPayWM = CInt(txt4WeeklyStart.Text)
                                    .CurTaxAtWM = CInt(txt4WeeklyStart.Text)
                                    .CurTaxPeriodWM = CInt(txt4WeeklyStart.Text)
                                    .LastPayWM = CInt(txt4WeeklyStart.Text)
                                    .LastTaxWM = CInt(txt4WeeklyStart.Text)
                                End If
                            Case Else
                                If radLeavers.Checked Then
                                    .StartPayWM = CInt(txtMonthlyStart.Text)
                                    .CurTaxAtWM = CInt(txtMonthlyStart.Text)
                                    .CurTaxPeriodWM = CInt(txtMonthlyStart.Text)
                                    .LastPayWM = CInt(txtMonthlyStart.Text)
                                    .LastTaxWM = CInt(txtMonthlyStart.Text)
                                    rblnMonthly = True
                                End If
                        End Select

                        'Take account of the possible change in the bank account link.
                        lobjBankAccounts = New clsBankAccounts
                        ' The old employee's bank account is read and re-inserted with its key set
                        ' to -1, and the new key returned in lngTemp links the new employee to the
                        ' copy. If the read fails, the new record keeps the old bank account key.
                        If gobjVELRERIX.TorteTecSelectEntity("BankAccount", lobjSource(1).FKBankAccount, lobjBankAccounts) Then
                            With lobjBankAccounts
                                .Item(1).PKBankAccount = -1
                                TransferEmployee = gobjVELRERIX.TorteTecInsertEntity("BankAccount", .Item(1), lngTemp)
                            End With
                            lobjEmployee.FKBankAccount = lngTemp
                        End If

                        'Take account of the possible change in the CalculationType.
                        lobjCompanys = New clsCompanys
                        ' The calculation type follows the target company; if that company can't
                        ' be read, the copied value stays.
                        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompanys) Then
                            With lobjCompanys
                                lobjEmployee.CalculationType = .Item(1).CalculationType
                            End With
                        End If

                        'If off sick or worker postponed we should not be making the transfer
                        'so reset their status.
                        If lobjEmployee.Director And lobjEmployee.ApplyDirectorNIRules And chkTUPETransfer.Checked Then
                            ' This is set only for a director with director NI rules under a TUPE
                            ' transfer; the same three conditions decide whether the
                            ' brought-forward records are built after the insert.
                            lobjEmployee.LastPayStatus = 9
                        End If

                        'If the user is not cloning to aepension, deselect any employees opt ins.
                        If chkTUPETransfer.Checked Or chkTransferAEPension.Checked = False Then
                            ' Under TUPE, or when the pension is not carried across, the postpone,
                            ' opt-out, contractual and opt-in dates are all reset to 1 January
                            ' 1800.
                            .WorkerPostponeDate = #1/1/1800#
                            .JobholderOptOut = #1/1/1800#
                            .ContractualEnrolment = #1/1/1800#
                            .OptInEnrolment = #1/1/1800#
                        End If

                    End With

                    ' The audit entry is written before the insert, so it is recorded even if the
                    ' insert that follows fails.
                    Call WriteAuditEmployee(gobjGlobalData.CurrentCompany, lobjEmployee, "INSERT", 0)

                    ' The object still carries the old PKEmployee, and the insert returns the new
                    ' key in llngNewPKEmployee; the old key is what the Create calls below read
                    ' from.
                    TransferEmployee = gobjVELRERIX.TorteTecInsertEntity("Employee", lobjEmployee, llngNewPKEmployee)

                    'Now return the new and correct ID.
                    rlngTargetPKEmployee = llngNewPKEmployee

                    'Create employeeBF/NI records for the employee.
                    If lobjEmployee.Director And lobjEmployee.ApplyDirectorNIRules And chkTUPETransfer.Checked Then
                        ' The BF and BF NI objects are filled first because CreatePayRecord uses
                        ' both, along with the last pay period found above, to build the new
                        ' employee's opening pay record.
                        lobjEmployeeBF = New clsEmployeeBF
                        lobjEmployeeBFNI = New clsEmployeeBFNI
                        CreateEmployeeBF(lobjEmployee.PKEmployee, llngNewPKEmployee, lintLastPayPeriodWM, True, lobjEmployeeBF)
                        CreateEmployeeBFNI(lobjEmployee.PKEmployee, llngNewPKEmployee, lobjEmployeeBFNI)
                        CreatePayRecord(lobjEmployee.PKEmployee, llngNewPKEmployee, lintLastPayPeriodWM, lobjEmployeeBF, lobjEmployeeBFNI)
                    End If

                    lobjEmployee = Nothing
                    lobjTALMEVIKErrors = Nothing

                ' A key that matches several employees is refused rather than picking one.
                Case Else

                    DisplayInformationMessage("There is more than one Employee with this ID.")
                    TransferEmployee = False

            End Select

        Else

            ' TransferEmployee is already False here from the failed select.
            DisplayInformationMessage("Problem reading data.")

        End If

        lobjSource = Nothing
        frmLocalMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.DuplicateEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' For each addition, then each deduction, of the source company, the record is moved to the
    ''' target company and ledger. It is inserted unless a match exists, and "fromPK:toPK" is
    ''' recorded in mcolAddtionsDeductions. The return value reflects only the last database call
    ''' made.
    ''' </summary>
    Private Function CopyCompanyAdditions(ByRef vlngFKCompanyFrom As Integer, ByRef vlngFKCompanyTo As Integer) As Boolean

        On Error GoTo ErrLabel
        Dim lintCompanyPK As Integer

        Dim lobjAdditionDeductions As clsAdditionDeductions
        Dim lobjAdditionDeductionsTo As clsAdditionDeductions
        Dim lobjAdditionDeductionsFrom As clsAdditionDeductions
        Dim lobjAdditionDeduction As clsAdditionDeduction
        Dim lobjAdditionDeductionFrom As clsAdditionDeduction
        Dim lobjAdditionDeductionTo As clsAdditionDeduction
        Dim llngTemp As Long
        Dim lintFKGeneralLedger As Integer

        'Clear out the existing records.
        mcolAddtionsDeductions = New Collection

        ' Collection is reset on the line above, so each call leaves only the pairs from this
        ' copy.
        lobjAdditionDeductionsFrom = New clsAdditionDeductions

        CopyCompanyAdditions = gobjVELRERIX.TorteTecSelectAdditionsForCompany(vlngFKCompanyFrom, lobjAdditionDeductionsFrom)

        For Each lobjAdditionDeductionFrom In lobjAdditionDeductionsFrom.CollectionObj
            lobjAdditionDeductionTo = lobjAdditionDeductionFrom
            With lobjAdditionDeductionTo
                .FKCompany = vlngFKCompanyTo
                ' The ledger key is translated before the existence test so the record can be
                ' compared in terms of the target company.
                lintFKGeneralLedger = InsertGeneralLedger(vlngFKCompanyFrom, vlngFKCompanyTo, .FKGeneralLedger)
                .FKGeneralLedger = lintFKGeneralLedger
                'Check if from Addition exists.
                If Not TestIfAdditionExists(lobjAdditionDeductionFrom, lintCompanyPK) Then
                    'if not add the record.
                    CopyCompanyAdditions = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", lobjAdditionDeductionTo)
                    lobjAdditionDeductionsTo = New clsAdditionDeductions
                    ' The insert call here returns no key, so the newest AdditionDeduction row is
                    ' read back and its key is taken as the target half of the pair.
                    CopyCompanyAdditions = gobjVELRERIX.TorteTecSelectEntityLatest("AdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, lobjAdditionDeductionsTo)
                    'Collect the from and to PK of the record.
                    mcolAddtionsDeductions.Add(lobjAdditionDeductionFrom.PKAdditionDeduction & ":" & lobjAdditionDeductionsTo.Item(1).PKAdditionDeduction)
                Else
                    ' For additions a zero target key from the existence test leaves no pair
                    ' recorded, while the deduction loop below records the pair whatever the key.
                    If lintCompanyPK <> 0 Then
                        'Concatinate the To PK.
                        mcolAddtionsDeductions.Add(lobjAdditionDeductionFrom.PKAdditionDeduction & ":" & lintCompanyPK)
                    End If
                End If
            End With
        Next

        'Deductions.
        lobjAdditionDeductions = New clsAdditionDeductions

        ' Deductions go through the same steps, appending their pairs after those of the
        ' additions.
        CopyCompanyAdditions = gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngFKCompanyFrom, lobjAdditionDeductions)

        For Each lobjAdditionDeduction In lobjAdditionDeductions.CollectionObj
            lobjAdditionDeductionTo = lobjAdditionDeduction
            With lobjAdditionDeductionTo
                .FKCompany = vlngFKCompanyTo
                lintFKGeneralLedger = InsertGeneralLedger(vlngFKCompanyFrom, vlngFKCompanyTo, .FKGeneralLedger)
                .FKGeneralLedger = lintFKGeneralLedger
                'Check if from Deduction exists.
                If Not TestIfDeductionExists(lobjAdditionDeduction, lintCompanyPK) Then
                    'if not add the record.
                    CopyCompanyAdditions = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", lobjAdditionDeductionTo)
                    lobjAdditionDeductionsTo = New clsAdditionDeductions
                    CopyCompanyAdditions = gobjVELRERIX.TorteTecSelectEntityLatest("AdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, lobjAdditionDeductionsTo)
                    'Collect the from and to PK of the record.
                    mcolAddtionsDeductions.Add(lobjAdditionDeduction.PKAdditionDeduction & ":" & lobjAdditionDeductionsTo.Item(1).PKAdditionDeduction)
                Else
                    'Concatinate the To PK.
                    mcolAddtionsDeductions.Add(lobjAdditionDeduction.PKAdditionDeduction & ":" & lintCompanyPK)
                End If
            End With
        Next

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyCompanyAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns the target company's ledger key for the source ledger. It reuses a target ledger
    ''' with the same GLCode, or else copies the source ledger into the target company and returns
    ''' the new key. It returns 0 when the source ledger can't be read.
    ''' </summary>
    Private Function InsertGeneralLedger(ByVal vlngFKCompanyFrom As Integer, ByVal vlngFKCompanyTo As Integer, ByVal lngFKGeneralLedgerFrom As Integer) As Integer

        On Error GoTo ErrLabel

        Dim llngPKGeneralLedger As Long
        Dim lblnDoes As Boolean
        Dim lblnSuccess As Boolean
        Dim lobjGeneralLedger As clsGeneralLedger
        Dim lobjGeneralLedgers As clsGeneralLedgers
        Dim lobjOrigGeneralLedgers As clsGeneralLedgers

        'Test if the GL already exists.
        lblnDoes = False
        lobjGeneralLedgers = New clsGeneralLedgers
        lblnSuccess = gobjVELRERIX.TorteTecSelectGLCodesForCompany(vlngFKCompanyTo, lobjGeneralLedgers)
        lobjOrigGeneralLedgers = New clsGeneralLedgers
        lblnSuccess = gobjVELRERIX.TorteTecSelectEntity("GeneralLedger", lngFKGeneralLedgerFrom, lobjOrigGeneralLedgers)
        ' The loop has no early exit, so when several target ledgers share the code the last one
        ' wins. For example, if source code 4000 matches a target ledger with key 88, the function
        ' returns 88.
        For Each lobjGeneralLedger In lobjGeneralLedgers.CollectionObj
            If lobjOrigGeneralLedgers.Count > 0 Then
                If lobjOrigGeneralLedgers(1).GLCode = lobjGeneralLedger.GLCode Then
                    'Return the old PK.
                    InsertGeneralLedger = lobjGeneralLedger.PKGeneralLedger
                    lblnDoes = True
                End If
            End If
        Next
        'If not add it.
        If Not lblnDoes Then
            If lobjOrigGeneralLedgers.Count > 0 Then
                ' The source ledger object is retargeted to the new company and inserted as a new
                ' row, with its key returned in llngPKGeneralLedger.
                lobjOrigGeneralLedgers(1).FKCompany = vlngFKCompanyTo
                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", lobjOrigGeneralLedgers(1), llngPKGeneralLedger)
                'Return the new PK.
                InsertGeneralLedger = llngPKGeneralLedger
            End If
        End If

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.InsertGeneralLedger"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
