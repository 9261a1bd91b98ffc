' Saves the edits made on the employee-changes form back to the database through gobjVELRERIX's
' TorteTec select, insert, update and delete calls, writing an audit record through the WriteAudit
' helpers for most changes. Child rows held in mcolTaxCredits and mcolPayHistorys are inserted
' when their key is -1 and updated otherwise. Department costing slots are updated or inserted by
' matching DepartmentIndex, and the previous-employment record is rebuilt from the form's
' controls. The Delete methods read keys queued in the mcolDeleted collections, delete each record
' and then empty the queue. Each method returns a Boolean for its caller to check and re-raises
' runtime errors through a shared handler pattern.
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Loads the single EmployeeBF row with the given key into mobjEmployeeBF and returns True only
    ''' when exactly one row comes back; zero or several rows show a message and return False, and
    ''' mobjEmployeeBF is left unchanged.
    ''' </summary>
    Private Function UpdateEmployeeBF(ByVal vlngPKEmployeeBF As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lclsEmployeeBFs As New VELRERIX.clsEmployeeBFs
        Dim lclsErrors As VELRERIX.clsTALMEVIKErrors
        Dim lclsBF As VELRERIX.clsEmployeeBF

        With gobjVELRERIX
            ' When the select call itself fails, only the read-problem message is shown and the
            ' function keeps its default result of False.
            If .TorteTecSelectEntity("EmployeeBF", vlngPKEmployeeBF, lclsEmployeeBFs) = True Then
                Select Case lclsEmployeeBFs.Count
                    Case 0
                        'user is trying to update something that no longer exists in the database - legit or what
                        DisplayInformationMessage("There is no Employee BF figures with this ID.")
                        UpdateEmployeeBF = False
                    Case 1
                        lclsBF = lclsEmployeeBFs(1)
                        UpdateEmployeeBF = True
                        ' The form-level field keeps the loaded object after the local references
                        ' are released below.
                        mobjEmployeeBF = lclsBF
                        lclsBF = Nothing
                        lclsErrors = Nothing
                    Case Else
                        'What!!!
                        DisplayInformationMessage("There is more than one Employee BF Figure with this ID.")
                        UpdateEmployeeBF = False
                End Select
            Else
                ' No return value is assigned here, so the result is the Boolean default, False.
                DisplayInformationMessage("Problem reading data.")
            End If
        End With
        lclsEmployeeBFs = Nothing


        Exit Function

ErrHandler:
        With Err
            ' Errors whose source is this project (compared case-insensitively) are relabelled
            ' with the form and method name before being raised again with the same number and
            ' description; errors from any other source keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdateEmployeeBF"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Saves every tax credit in mcolTaxCredits for the given employee: new rows are inserted under
    ''' that employee, existing rows are updated, and the loop stops at the first failed save. An
    ''' empty collection returns False, because lblnOK is never set.
    ''' </summary>
    Private Function UpdateTaxCredits(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lclsTaxCredit As VELRERIX.clsTaxCredit
        Dim lclsErrors As VELRERIX.clsTALMEVIKErrors

        Dim lblnOK As Boolean

        For Each lclsTaxCredit In mcolTaxCredits.CollectionObj
            With lclsTaxCredit
                ' A key of -1 marks a credit added on the form that has not been stored yet.
                If .PKTaxCredit = -1 Then
                    .FKEmployee = vlngFKEmployee
                    ' The INSERT audit record is written after the insert call, whatever the
                    ' insert returned.
                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("TaxCredit", lclsTaxCredit)
                    'Write record to Audit Table
                    Call WriteAuditTaxCredit(gobjGlobalData.CurrentCompany, mobjEmployee, "INSERT", lclsTaxCredit)

                Else
                    ' For existing credits the UPDATE audit record comes before the update call.
                    Call WriteAuditTaxCredit(gobjGlobalData.CurrentCompany, mobjEmployee, "UPDATE", lclsTaxCredit)

                    lblnOK = gobjVELRERIX.TorteTecUpdateEntity("TaxCredit", lclsTaxCredit)

                End If
            End With

            ' Stopping here leaves later credits in the collection unsaved, and the False result
            ' tells the caller the save did not finish.
            If lblnOK = False Then

                Exit For

            End If


        Next lclsTaxCredit

        ' The result reflects only the last credit attempted, which is either the failing one or
        ' the final one.
        UpdateTaxCredits = lblnOK
        lclsTaxCredit = Nothing
        lclsErrors = Nothing


        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdateTaxCredits"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Writes the five department-costing slots on the form for one employee, in slot order, and
    ''' stops at the first slot whose save fails. For example, if slot 3 fails, slots 4 and 5 are
    ''' not written and the result is False.
    ''' </summary>
    Private Function UpdateDeptCosting(ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lcolDepartmentCostings As New VELRERIX.clsDepartmentCostings

        Dim lblnOK As Boolean
        Dim lintFKDeptNone As Integer

        Dim lclsDataItem As DataItem

        ' The existing costing rows for the employee are loaded once and shared by all five slot
        ' saves; the Boolean from this select is not checked.
        lblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("DepartmentCosting", "Employee", vlngPKEmployee, lcolDepartmentCostings)

        'Get PK of DeptNone
        lclsDataItem = cboDepartmentCosting1.Items(cboDepartmentCosting1.SelectedIndex)
        ' The key treated as "no department" is whatever item is selected in the first costing
        ' combo when the save runs.
        lintFKDeptNone = lclsDataItem.ID

        ' Each slot passes its own combo, text box and index 1 to 5, so the stored DepartmentIndex
        ' ties each row back to its slot.
        If UpdatetxtDeptCosting(cboDepartmentCosting1, txtDeptCosting1, lcolDepartmentCostings, 1, lintFKDeptNone, vlngPKEmployee) = True Then
            If UpdatetxtDeptCosting(cboDepartmentCosting2, txtDeptCosting2, lcolDepartmentCostings, 2, lintFKDeptNone, vlngPKEmployee) = True Then
                If UpdatetxtDeptCosting(cboDepartmentCosting3, txtDeptCosting3, lcolDepartmentCostings, 3, lintFKDeptNone, vlngPKEmployee) = True Then
                    If UpdatetxtDeptCosting(cboDepartmentCosting4, txtDeptCosting4, lcolDepartmentCostings, 4, lintFKDeptNone, vlngPKEmployee) = True Then
                        If UpdatetxtDeptCosting(cboDepartmentCosting5, txtDeptCosting5, lcolDepartmentCostings, 5, lintFKDeptNone, vlngPKEmployee) = True Then
                            UpdateDeptCosting = True
                        Else
                            UpdateDeptCosting = False
                        End If
                    Else
                        UpdateDeptCosting = False
                    End If
                Else
                    UpdateDeptCosting = False
                End If
            Else
                UpdateDeptCosting = False
            End If
        Else
            UpdateDeptCosting = False
        End If

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdateDeptCosting"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Saves every pay history in mcolPayHistorys for the given employee, inserting rows keyed -1
    ''' under that employee and updating the rest, and stops at the first failure. An empty
    ''' collection returns False.
    ''' </summary>
    Private Function UpdatePayHistorys(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lclsPayHistory As VELRERIX.clsPayHistory
        Dim lclsErrors As VELRERIX.clsTALMEVIKErrors

        Dim lblnOK As Boolean

        For Each lclsPayHistory In mcolPayHistorys.CollectionObj
            With lclsPayHistory
                If .PKPayHistory = -1 Then
                    .FKEmployee = vlngFKEmployee
                    ' An INSERT audit record is written only when this insert succeeds; updated
                    ' rows write no audit record in this method.
                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("PayHistory", lclsPayHistory)
                    'Write record to audit table
                    If lblnOK Then Call WriteAuditPayHistory(gobjGlobalData.CurrentCompany, mobjEmployee, lclsPayHistory, "INSERT")
                Else

                    lblnOK = gobjVELRERIX.TorteTecUpdateEntity("PayHistory", lclsPayHistory)

                End If
            End With

            ' Any later pay histories stay unsaved once a save fails.
            If lblnOK = False Then


                Exit For

            End If

        Next lclsPayHistory

        ' The result reflects only the last row attempted.
        UpdatePayHistorys = lblnOK
        lclsPayHistory = Nothing
        lclsErrors = Nothing


        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdatePayHistorys"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Copies the previous-employment controls onto the employee's stored previous-employment
    ''' record and updates it. When the select returns False, the function falls back to
    ''' InsertPreviousEmployment and returns that function's result instead.
    ''' </summary>
    Private Function UpdatePrevEmp(ByVal vlngPKEmployee As Integer) As Boolean

        'Fault 4145 - added paye ref stuff etc.

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lcolPreviousEmployments As New VELRERIX.clsPreviousEmployments
        Dim lclsPreviousEmployment As VELRERIX.clsPreviousEmployment

        ' The select result decides between updating the first returned record and inserting a new
        ' one.
        lblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKEmployee, lcolPreviousEmployments)
        Dim lclsDataItem As DataItem

        If lblnOK = True Then


            ' Only the first record in the collection is edited, even if the select returns more
            ' than one.
            lclsPreviousEmployment = lcolPreviousEmployments(1)

            With lclsPreviousEmployment

                .FKEmployee = vlngPKEmployee
                .TaxCode = txtPrevTaxCode.Text
                'Tax Basis
                If chkWM1.CheckState = CheckState.Checked Then    'Week1 Month1
                    ' Checking Week1/Month1 means a non-cumulative basis, so the flag stored is
                    ' the opposite of the check box state.
                    .CumulativeTaxBasis = False
                Else                                              'Cumulative
                    .CumulativeTaxBasis = True
                End If
                'Date left
                If mecPrevLeaveDate.Text = DateEmpty() Then
                    ' A masked field that still equals the empty-date text is stored as the
                    ' not-defined date value rather than as text.
                    .DateLeft = DateNotDefined()
                Else
                    .DateLeft = mecPrevLeaveDate.Text
                End If
                'Student Loan
                If chkPrevSLoan.CheckState = CheckState.Checked Then
                    .StudentLoan = True
                Else
                    .StudentLoan = False
                End If
                'No Pay Until April
                If chkNoPayUntilApril.CheckState = CheckState.Checked Then
                    .NoPayUntilApril = True
                Else
                    .NoPayUntilApril = False
                End If
                'Tax District
                lclsDataItem = cboTaxDistrict.Items(cboTaxDistrict.SelectedIndex)
                .FKTaxDistrict = lclsDataItem.ID

                'Paye Ref
                .TaxRef = txtPrevPAYERef.Text

                ' A blank P11 tax box is stored as 0 instead of being passed to the currency
                ' formatter.
                If txtP11Tax.Text = vbNullString Then
                    .P11Tax = 0
                Else
                    .P11Tax = FormatString((txtP11Tax.Text), mstr_CURRENCY_FORMAT)
                End If

                ' A positive CalculatedTax overrides the typed value. For example, with 150.00
                ' typed and CalculatedTax of 200, the formatted 200 is stored; a CalculatedTax of
                ' 0 or less leaves the typed figure in place.
                If CalculatedTax > 0 Then
                    .P11Tax = FormatString(CStr(CalculatedTax), mstr_CURRENCY_FORMAT)
                End If


                'WeeklyMonthly
                If cboWeeklyMonthly.Text = "Weekly" Then
                    ' Only the exact combo text "Weekly" sets Weekly; any other text, including
                    ' blank, stores False.
                    .Weekly = True
                Else
                    .Weekly = False
                End If


                ' The period is taken from the combo's text as it stands, with no check that an
                ' item was chosen.
                .LastPayPeriod = cboLastPayPeriod.Text

                'Changed to not to use CommitData
                lblnOK = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lcolPreviousEmployments(1))

            End With
        Else
            'There is no Previous Employment so insert one
            lblnOK = InsertPreviousEmployment(vlngPKEmployee)

        End If

        ' Returns the result of the update, or of InsertPreviousEmployment when there was no
        ' record to update.
        UpdatePrevEmp = lblnOK


        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdatePrevEmp"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Saves one costing slot. When a loaded row has the same DepartmentIndex, it updates that row
    ''' with the combo's department and the text box percentage and returns the update result at
    ''' once. Otherwise it returns the result of InsertDeptCostingRecord for the slot.
    ''' </summary>
    Private Function UpdatetxtDeptCosting(ByVal vcboDepartmentCosting As ComboBox, ByVal vtxtDeptCosting As TextBox, ByVal vcolDepartmentCostings As VELRERIX.clsDepartmentCostings, ByVal vlngDepartmentIndex As Integer, ByVal vlngFKDeptNone As Integer, ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lclsdepartmentCosting As VELRERIX.clsDepartmentCosting

        If vcolDepartmentCostings.Count > 0 Then
            ' The first row with a matching index is the one updated; the search ends there.
            For Each lclsdepartmentCosting In vcolDepartmentCostings.CollectionObj
                'Find the record with the same department index
                If lclsdepartmentCosting.DepartmentIndex = vlngDepartmentIndex Then
                    'UPDATE DEPARTMENT COSTING RECORD
                    Dim lclsDataItem As DataItem
                    ' The combo must have a selected item, because SelectedIndex is used directly
                    ' to read Items.
                    lclsDataItem = vcboDepartmentCosting.Items(vcboDepartmentCosting.SelectedIndex)
                    lclsdepartmentCosting.FKDepartment = lclsDataItem.ID
                    lclsdepartmentCosting.AllocationPercentage = FormatString((vtxtDeptCosting.Text), mstr_CURRENCY_FORMAT)

                    Call WriteAuditDeptCosting(gobjGlobalData.CurrentCompany, vlngPKEmployee, lclsdepartmentCosting, "UPDATE", vlngDepartmentIndex)

                    ' The UPDATE audit record is written before the update is sent.
                    UpdatetxtDeptCosting = gobjVELRERIX.TorteTecUpdateEntity("DepartmentCosting", lclsdepartmentCosting)


                    Exit Function

                End If

            Next lclsdepartmentCosting
        End If

        ' This point is reached only when no loaded row has this slot's index, including when the
        ' employee has no costing rows at all.
        Dim lclsDataItem1 As DataItem
        lclsDataItem1 = vcboDepartmentCosting.Items(vcboDepartmentCosting.SelectedIndex)
        ' The text box text is passed to a Double parameter, so it is converted by Visual Basic
        ' before InsertDeptCostingRecord sees it.
        UpdatetxtDeptCosting = InsertDeptCostingRecord(vlngPKEmployee, lclsDataItem1.ID, vtxtDeptCosting.Text, vlngDepartmentIndex, vlngFKDeptNone)

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdatetxtDeptCosting"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Inserts a new costing row for one slot, but only when the slot holds real data. A slot left
    ''' on the "none" department with a zero percentage is skipped and still returns True, so empty
    ''' slots do not fail the save.
    ''' </summary>
    Private Function InsertDeptCostingRecord(ByVal vlngFKEmployee As Integer, ByVal vlngFKDepartment As Integer, ByVal vdblAllocationPercentage As Double, ByVal vlngDepartmentIndex As Integer, ByVal vlngFKDeptNone As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lclsdepartmentCosting As VELRERIX.clsDepartmentCosting
        Dim lclsnewdepartmentCosting As VELRERIX.clsDepartmentCosting

        lblnOK = True

        ' For example, with a none key of 7, a slot showing department 7 and 0 percent is skipped,
        ' while department 7 with 25 percent, or department 9 with 0 percent, is inserted.
        If vlngFKDepartment <> vlngFKDeptNone Or vdblAllocationPercentage > 0 Then

            lclsnewdepartmentCosting = New VELRERIX.clsDepartmentCosting()
            With lclsnewdepartmentCosting
                .FKEmployee = vlngFKEmployee
                .FKDepartment = vlngFKDepartment
                ' The Double goes back through a string so that the same currency formatting used
                ' for updates applies here too.
                .AllocationPercentage = FormatString(CStr(vdblAllocationPercentage), mstr_CURRENCY_FORMAT)
                'Write DepartmentIndex
                .DepartmentIndex = vlngDepartmentIndex
            End With

            ' The INSERT audit record is written before the insert call, so it is written even if
            ' the insert fails.
            Call WriteAuditDeptCosting(gobjGlobalData.CurrentCompany, vlngFKEmployee, lclsnewdepartmentCosting, "INSERT", vlngDepartmentIndex)

            lblnOK = (gobjVELRERIX.TorteTecInsertEntity("DepartmentCosting", lclsnewdepartmentCosting) = True)
        End If


        InsertDeptCostingRecord = lblnOK

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertDeptCostingRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Copies the form's pay controls onto the pay history row the user is working on. When that
    ''' row is the employee's current pay rate, or no current rate is found, it also copies the rate
    ''' details onto mobjEmployee and updates the employee. An empty mcolPayHistorys or a missing
    ''' mobjEmployee returns False.
    ''' </summary>
    Private Function UpdateEmployeePay(ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lintPKHistory As Integer
        Dim lintIndex As Integer


        ' ListView indexes start at 0 and the collection starts at 1. The selected row is used
        ' first, then the focused row, then the first item; for example, selected row 2 maps to
        ' collection item 3.
        If lvwPayHistory.SelectedItems.Count > 0 Then

            lintIndex = lvwPayHistory.SelectedItems(0).Index + 1
        Else
            If lvwPayHistory.FocusedItem Is Nothing Then
                lintIndex = 1
            Else
                lintIndex = lvwPayHistory.FocusedItem.Index + 1

            End If
        End If

        Dim lclsPayHistory As VELRERIX.clsPayHistory

        ' The ListView position is used directly as the collection position, so the two lists must
        ' be in the same order.
        If mcolPayHistorys.Count > 0 Then
            lclsPayHistory = mcolPayHistorys.Item(lintIndex)
            Call CopyControlsToPayHistory(lclsPayHistory)
            'Pay at current PK and after update COLLECTION
            If Not mobjEmployee Is Nothing Then
                ' Returns the key of the pay history that is the current rate for the employee and
                ' pay frequency; 0 is treated as "none found".
                lintPKHistory = ReturnCurrentPayRatePK(vlngPKEmployee, mcolPayHistorys, mlngPKCurrentPayFreq)

                ' Only an edit to the current rate, or to any row when there is no current rate,
                ' changes the employee's own pay fields.
                If lclsPayHistory.PKPayHistory = lintPKHistory Or lintPKHistory = 0 Then

                    With mobjEmployee
                        ' The pay rate is read from the text box rather than from the pay history
                        ' row, and the pattern asks for four decimal places.
                        .PayRate = FormatString(txtRatePerHour.Text, "###################0.0000")
                        .CalculationType = lclsPayHistory.CalculationType
                        .Salaried = lclsPayHistory.Salaried
                        .Salary = lclsPayHistory.Salary
                        .StdHours = lclsPayHistory.StdHours
                    End With
                    'Update portal row
                    If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        ' An employee already sent to the portal is marked for resending with the
                        ' update; all other statuses are left as they are.
                        mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If

                    UpdateEmployeePay = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)
                Else
                    'Current payrate has not changed so still true
                    UpdateEmployeePay = True
                End If

            End If
        End If
        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdateEmployeePay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Deletes every pay history whose key is queued in mcolDeletedPayHistorys, writing a DELETE
    ''' audit record for each, and then empties the queue. The result is that of the last select or
    ''' delete performed, and it is False when the queue is Nothing or empty.
    ''' </summary>
    Private Function DeletePayHistorys() As Boolean

        On Error GoTo ErrHandler

        Dim lcolPayHistorys As New VELRERIX.clsPayHistorys
        Dim lclsPayHistory As VELRERIX.clsPayHistory
        Dim lintIndex As Integer
        Dim lintCount As Integer
        Dim lintPKHistory As Integer

        ' The queue may never have been created if nothing was removed on the form, so Nothing is
        ' simply skipped.
        If Not mcolDeletedPayHistorys Is Nothing Then

            ' The queue holds keys, not objects, so each record is read back from the database
            ' before it is deleted.
            For lintIndex = 1 To mcolDeletedPayHistorys.Count
                lintPKHistory = CInt(mcolDeletedPayHistorys.Item(lintIndex))
                ' A key whose select returns False is skipped, but it is still removed from the
                ' queue below.
                DeletePayHistorys = gobjVELRERIX.TorteTecSelectEntity("PayHistory", lintPKHistory, lcolPayHistorys)

                If DeletePayHistorys Then
                    lclsPayHistory = lcolPayHistorys(1)

                    With lclsPayHistory
                        ' The key is set again on the loaded object so the delete call targets
                        ' exactly the queued key.
                        .PKPayHistory = lintPKHistory
                        DeletePayHistorys = gobjVELRERIX.TorteTecDeleteEntity("PayHistory", lclsPayHistory)
                        Call WriteAuditPayHistory(gobjGlobalData.CurrentCompany, mobjEmployee, lclsPayHistory, "DELETE")
                    End With

                End If
            Next lintIndex
            'Do the loop in reverse so the indexing stays right whilst we remove items from the collection (fix for fault 5665).
            For lintIndex = mcolDeletedPayHistorys.Count To 1 Step -1
                ' Items are removed even when their delete failed, so a failed delete is not
                ' retried on the next save.
                mcolDeletedPayHistorys.Remove(lintIndex)
            Next
        End If
        lclsPayHistory = Nothing
        lcolPayHistorys = Nothing

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DeletePayHistorys"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Deletes the addition rows queued in mcolDeletedAdditions, auditing each as a DELETE, and
    ''' then empties the queue. Additions and deductions share the EmployeeAdditionDeduction entity,
    ''' and the result is that of the last select or delete, or False when nothing is queued.
    ''' </summary>
    Private Function DeleteEmployeeAdditions() As Boolean

        On Error GoTo ErrHandler

        Dim lcolAdditionDeductions As New VELRERIX.clsEmployeeAdditionDeductions
        Dim lclsAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim lintIndex As Integer
        Dim lintCount As Integer
        Dim lintPKAdditionDeduction As Integer
        If Not mcolDeletedAdditions Is Nothing Then


            For lintIndex = 1 To mcolDeletedAdditions.Count
                lintPKAdditionDeduction = CInt(mcolDeletedAdditions.Item(lintIndex))

                DeleteEmployeeAdditions = gobjVELRERIX.TorteTecSelectEntity("EmployeeAdditionDeduction", lintPKAdditionDeduction, lcolAdditionDeductions)

                If DeleteEmployeeAdditions Then
                    lclsAdditionDeduction = lcolAdditionDeductions(1)

                    With lclsAdditionDeduction
                        .PKEmployeeAdditionDeduction = lintPKAdditionDeduction
                        DeleteEmployeeAdditions = gobjVELRERIX.TorteTecDeleteEntity("EmployeeAdditiondeduction", lclsAdditionDeduction)
                        Call WriteAuditAddition(gobjGlobalData.CurrentCompany, mobjEmployee, lclsAdditionDeduction, "DELETE")
                    End With

                End If

            Next lintIndex

            ' Removal runs from the end for the same reason as for pay histories: with three
            ' items, going forward would remove items 1 and 2 and then find no item 3.
            For lintIndex = mcolDeletedAdditions.Count To 1 Step -1
                mcolDeletedAdditions.Remove(lintIndex)
            Next

        End If

        lclsAdditionDeduction = Nothing
        lcolAdditionDeductions = Nothing

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DeleteEmployeeAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Deletes the AEO rows queued in mcolDeletedAEOs with a DELETE audit record each, then clears
    ''' the queue; the result is that of the last select or delete, or False when the queue is
    ''' Nothing or empty.
    ''' </summary>
    Private Function DeleteEmployeeAEOs() As Boolean

        On Error GoTo ErrHandler


        Dim lcolEmployeeAEOs As New VELRERIX.clsEmployeeAEOs
        Dim lclsEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim lintIndex As Integer
        Dim lintCount As Integer
        Dim lintPKEmployeeEAO As Integer
        If Not mcolDeletedAEOs Is Nothing Then

            For lintIndex = 1 To mcolDeletedAEOs.Count
                lintPKEmployeeEAO = CInt(mcolDeletedAEOs.Item(lintIndex))
                DeleteEmployeeAEOs = gobjVELRERIX.TorteTecSelectEntity("EmployeeAEO", lintPKEmployeeEAO, lcolEmployeeAEOs)

                If DeleteEmployeeAEOs Then
                    lclsEmployeeAEO = lcolEmployeeAEOs(1)
                    With lclsEmployeeAEO
                        .PKEmployeeAEO = lintPKEmployeeEAO
                        DeleteEmployeeAEOs = gobjVELRERIX.TorteTecDeleteEntity("EmployeeAEO", lclsEmployeeAEO)
                        Call WriteAuditAEO(gobjGlobalData.CurrentCompany, mobjEmployee, lclsEmployeeAEO, "DELETE")
                    End With
                End If
            Next lintIndex

            ' With an empty queue the reverse loop would not run anyway, so this count check does
            ' not change the outcome.
            If mcolDeletedAEOs.Count > 0 Then
                For lintIndex = mcolDeletedAEOs.Count To 1 Step -1
                    mcolDeletedAEOs.Remove(lintIndex)
                Next
            End If

        End If

        lclsEmployeeAEO = Nothing
        lcolEmployeeAEOs = Nothing

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DeleteEmployeeAEOs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Deletes the deduction rows queued in mcolDeletedDeductions through the same shared
    ''' addition/deduction entity as additions, auditing each as a deduction DELETE, then empties
    ''' the queue; with nothing queued it returns False.
    ''' </summary>
    Private Function DeleteEmployeeDeductions() As Boolean

        On Error GoTo ErrHandler

        Dim lcolAdditionDeductions As New VELRERIX.clsEmployeeAdditionDeductions
        Dim lclsAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim lintIndex As Integer
        Dim lintCount As Integer
        Dim lintPKAdditionDeduction As Integer

        If Not mcolDeletedDeductions Is Nothing Then

            ' This repeats the Nothing check just above, so it is always true at this point.
            If Not mcolDeletedDeductions Is Nothing Then

                For lintIndex = 1 To mcolDeletedDeductions.Count
                    lintPKAdditionDeduction = CInt(mcolDeletedDeductions.Item(lintIndex))
                    DeleteEmployeeDeductions = gobjVELRERIX.TorteTecSelectEntity("EmployeeAdditionDeduction", lintPKAdditionDeduction, lcolAdditionDeductions)

                    If DeleteEmployeeDeductions Then
                        lclsAdditionDeduction = lcolAdditionDeductions(1)

                        With lclsAdditionDeduction
                            .PKEmployeeAdditionDeduction = lintPKAdditionDeduction
                            DeleteEmployeeDeductions = gobjVELRERIX.TorteTecDeleteEntity("EmployeeAdditiondeduction", lclsAdditionDeduction)
                            Call WriteAuditDeduction(gobjGlobalData.CurrentCompany, mobjEmployee, lclsAdditionDeduction, "DELETE")
                        End With

                    End If
                Next lintIndex
                For lintIndex = mcolDeletedDeductions.Count To 1 Step -1
                    mcolDeletedDeductions.Remove(lintIndex)
                Next
            End If
        End If
        lclsAdditionDeduction = Nothing
        lcolAdditionDeductions = Nothing

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DeleteEmployeeDeductions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Deletes the tax credits queued in mcolDeletedTaxCredits and empties the queue afterwards;
    ''' the result is that of the last select or delete, or False when nothing is queued.
    ''' </summary>
    Private Function DeleteTaxCredits() As Boolean

        On Error GoTo ErrHandler

        Dim lcolTaxCredits As New VELRERIX.clsTaxCredits
        Dim lclsTaxCredit As VELRERIX.clsTaxCredit
        Dim lintIndex As Integer
        Dim lintCount As Integer
        Dim lintPKTaxCredit As Integer

        If Not mcolDeletedTaxCredits Is Nothing Then

            For lintIndex = 1 To mcolDeletedTaxCredits.Count
                lintPKTaxCredit = CInt(mcolDeletedTaxCredits.Item(lintIndex))

                DeleteTaxCredits = gobjVELRERIX.TorteTecSelectEntity("TaxCredit", lintPKTaxCredit, lcolTaxCredits)

                If DeleteTaxCredits Then
                    lclsTaxCredit = lcolTaxCredits(1)

                    With lclsTaxCredit
                        .PKTaxCredit = lintPKTaxCredit
                        ' Unlike pay histories, the DELETE audit record for a tax credit is
                        ' written before the delete call, so it exists even if the delete fails.
                        Call WriteAuditTaxCredit(gobjGlobalData.CurrentCompany, mobjEmployee, "DELETE", lclsTaxCredit)
                        DeleteTaxCredits = gobjVELRERIX.TorteTecDeleteEntity("TaxCredit", lclsTaxCredit)
                    End With

                End If
            Next lintIndex

            ' Every queued key is dropped here whether or not its delete succeeded.
            For lintIndex = mcolDeletedTaxCredits.Count To 1 Step -1
                mcolDeletedTaxCredits.Remove(lintIndex)
            Next

        End If

        lclsTaxCredit = Nothing
        lcolTaxCredits = Nothing


        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DeleteTaxCredits"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
