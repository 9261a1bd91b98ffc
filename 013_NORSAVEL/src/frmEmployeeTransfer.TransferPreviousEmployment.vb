' Carries an employee's previous-employment tax figures over to their new employee record during a
' transfer, with the click handlers and combo helper that the transfer form uses.
' TransferPreviousEmployment branches on the radio buttons. For leavers it builds a new
' PreviousEmployment record from the old employee's last pay whose status is not 4 and from any
' existing record. For year to date it points the old record at the new employee. Both radio
' handlers rebuild the employee list and reapply the Select All state. SetComboCompanyNew does a
' prefix search that selects a company in a combo box.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the result of the last TorteTecInsertEntity call made. If neither radio button is
    ''' checked, or the old employee is not found, no insert runs and the result is False.
    ''' </summary>
    Private Function TransferPreviousEmployment(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer) As Boolean

        Const PROCEDURE_NAME As String = "TransferPreviousEmployment"

        On Error GoTo PROC_ERR

        Dim lblnOK As Boolean
        Dim lcolEmployees As clsEmployees
        Dim lcolPreviousEmployments As clsPreviousEmployments
        Dim lcolPays As clsPays
        Dim ldblBFGP As Double
        Dim ldblBFTax As Double
        Dim llngLoop As Long
        Dim lobjPreviousEmployment As clsPreviousEmployment
        Dim lobjEmployee As clsEmployee
        Dim lobjNewEmployee As clsEmployee
        Dim lobjNewPreviousEmployment As clsPreviousEmployment

        If Me.radLeavers.Checked Then
            lcolEmployees = New clsEmployees
            lobjNewEmployee = New clsEmployee
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKNewEmployee, lcolEmployees) Then
                lobjNewEmployee = lcolEmployees.Item(1)
            End If

            'Select the Employee's pays
            lcolPays = New clsPays
            If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", vlngPKOldEmployee, lcolPays) Then

                'Check the Employee's pays from the end of the period
                'until a pay with a status other than deleted is found.
                'This pay may be a closed pay.
                llngLoop = lcolPays.Count
                ' Walks the pay collection from index Count down to 1 and stops at the first pay
                ' whose PayStatus is not 4. It takes that pay's brought-forward figures plus its
                ' own amounts. For example, if the last pay has status 4 and the one before has
                ' BFTax 1200 and Tax 150, ldblBFTax becomes 1350. With no pays, or all at status
                ' 4, both totals stay 0.
                Do While llngLoop >= 1
                    If lcolPays(llngLoop).PayStatus <> 4 Then
                        ldblBFTax = lcolPays(llngLoop).BFTax + lcolPays(llngLoop).Tax
                        ldblBFGP = lcolPays(llngLoop).BFTaxGrs + lcolPays(llngLoop).TaxGrs
                        Exit Do
                    End If
                    llngLoop = llngLoop - 1
                Loop

            End If

            lcolEmployees = New clsEmployees
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKOldEmployee, lcolEmployees) Then
                lobjEmployee = lcolEmployees.Item(1)

                'Select the Employee's Previous Employment
                lcolPreviousEmployments = New clsPreviousEmployments
                ' Starts as a new object so the cumulative branch below still has an object to
                ' read when the old employee has no PreviousEmployment record; otherwise the first
                ' record found is used.
                lobjPreviousEmployment = New clsPreviousEmployment
                If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKOldEmployee, lcolPreviousEmployments) Then
                    lobjPreviousEmployment = lcolPreviousEmployments.Item(1)
                End If

                lobjNewPreviousEmployment = New clsPreviousEmployment
                With lobjNewPreviousEmployment
                    .FKEmployee = vlngPKNewEmployee
                    .FKTaxDistrict = gobjGlobalData.CurrentCompany.FKTaxDistrict
                    ' A masked box left untouched shows the bare mask. That, or text that is not a
                    ' valid date, makes DateLeft use the fixed literal instead of parsing the
                    ' text.
                    If Me.mecTransferDate.Text <> "__/__/____" Then
                        If IsDate(Me.mecTransferDate.Text) Then
                            .DateLeft = Me.mecTransferDate.Text
                        Else
                            .DateLeft = #1/1/1800#
                        End If
                    Else
                        .DateLeft = #1/1/1800#
                    End If

                    .TaxCode = lobjEmployee.CurTaxCode
                    .CumulativeTaxBasis = lobjEmployee.CumulativeTaxBasis
                    .StudentLoan = lobjEmployee.StudentLoan
                    .P453CorrelationID = vbNullString
                    .P453Status = vbNullString
                    .Printed = False
                    .TaxRef = gobjGlobalData.CurrentCompany.TaxRef
                    .EOYP45Part3Error = vbNullString
                    .LastPayPeriod = lobjEmployee.LastTaxWM
                    ' A non-cumulative tax basis zeroes all three totals. A cumulative basis adds
                    ' the pay figures gathered above to the old record's P45 totals; for example,
                    ' ldblBFGP 10000 plus P45GP 5000 gives P45GP 15000. P11Tax then copies the
                    ' resulting P45Tax.
                    If Not .CumulativeTaxBasis Then
                        .P45GP = 0
                        .P45Tax = 0
                        .P11Tax = 0
                    Else
                        .P45GP = ldblBFGP + lobjPreviousEmployment.P45GP
                        .P45Tax = ldblBFTax + lobjPreviousEmployment.P45Tax
                        .P11Tax = .P45Tax
                    End If

                    ' Weekly, 2-weekly and 4-weekly pay frequencies mark the record Weekly; any
                    ' other frequency clears it. Or does not short-circuit, so ReturnPayFrequency
                    ' is called three times.
                    If ReturnPayFrequency(vlngPKOldEmployee) = qgPayFrequencyEnum.qgPayFrequencyWeekly Or ReturnPayFrequency(vlngPKOldEmployee) = qgPayFrequencyEnum.qgPayFrequency2Weekly Or ReturnPayFrequency(vlngPKOldEmployee) = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                        .Weekly = True
                    Else
                        .Weekly = False
                    End If

                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", lobjNewPreviousEmployment)

                End With
            End If
        End If

        'When a Year to Date run of reports is chosen, update the FKEmployee in the Previous Employment record of the Old EmpCode, to the New EmpCode
        If Me.radYearToDate.Checked = True Then

            lcolPreviousEmployments = New clsPreviousEmployments
            ' Only the old employee's first PreviousEmployment record is pointed at the new
            ' employee and passed to TorteTecInsertEntity. This branch's result replaces any value
            ' set by the leavers branch.
            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKOldEmployee, lcolPreviousEmployments) Then

                'update FkEmployee to the New EmployeeID
                lcolPreviousEmployments.Item(1).FKEmployee = vlngPKNewEmployee

                lblnOK = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", lcolPreviousEmployments.Item(1))

            End If
        End If

        TransferPreviousEmployment = lblnOK

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Errors whose source is NORSAVEL get a procedure name as their source before being
        ' re-raised to the caller; other errors pass up unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.TransferPreviousEmployment"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        'Called by: EmployeeTransfer
        'Calls    : None

    End Function
    Private Sub radYearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radYearToDate.Click
        Dim lblnSelectAllStatus As Boolean
        Dim llngLoop As Integer
        ' Select All is read before EnableControls and PopulateEmployeeListBox run, and written
        ' back afterwards. Every list item is then selected or cleared to match it, so the rebuilt
        ' list agrees with the checkbox.
        lblnSelectAllStatus = Me.chkSelectAll.Checked

        EnableControls()
        PopulateEmployeeListBox()

        'Restore previous select all status.
        Me.chkSelectAll.Checked = lblnSelectAllStatus

        If Me.chkSelectAll.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            For llngLoop = 0 To Me.lstEmployees.Items.Count - 1
                Me.lstEmployees.SetSelected(llngLoop, False)
            Next llngLoop
        Else
            For llngLoop = 0 To Me.lstEmployees.Items.Count - 1
                Me.lstEmployees.SetSelected(llngLoop, True)
            Next llngLoop
        End If
    End Sub
    Private Sub radLeavers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radLeavers.Click
        Dim lblnSelectAllStatus As Boolean
        Dim llngLoop As Integer
        ' Same sequence as radYearToDate_Click, run when the user switches to leavers.
        lblnSelectAllStatus = Me.chkSelectAll.Checked

        EnableControls()
        PopulateEmployeeListBox()

        'Restore previous select all status.
        Me.chkSelectAll.Checked = lblnSelectAllStatus

        If Me.chkSelectAll.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            For llngLoop = 0 To Me.lstEmployees.Items.Count - 1
                Me.lstEmployees.SetSelected(llngLoop, False)
            Next llngLoop
        Else
            For llngLoop = 0 To Me.lstEmployees.Items.Count - 1
                Me.lstEmployees.SetSelected(llngLoop, True)
            Next llngLoop
        End If

    End Sub
    ''' <summary>
    ''' Finds the first company in the recordset whose name starts with vstrCompany, ignoring case,
    ''' and that ReturnListindex finds in the combo. That item is selected and the rest of its name
    ''' highlighted, for type-ahead completion. Returns False for an empty recordset or no match. An
    ''' empty vstrCompany matches the first name that is in the combo.
    ''' </summary>
    Private Function SetComboCompanyNew(ByRef rcboCombo As System.Windows.Forms.ComboBox, ByVal vstrCompany As String, ByVal vrstCompanys As ADODB.Recordset) As Boolean
        Const PROCEDURE_NAME As String = "SetComboCompanyNew"

        On Error GoTo PROC_ERR

        Dim lcurOldPointer As System.Windows.Forms.Cursor
        Dim lintIndex As Integer
        Dim llngLengthOfSearch As Integer
        Dim lstrFoundCompany As String
        Dim lblnResult As Boolean

        lcurOldPointer = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lblnResult = False

        With rcboCombo
            llngLengthOfSearch = Len(vstrCompany)

            'Loop through the recordset, populating the combo
            If vrstCompanys.BOF And vrstCompanys.EOF Then
                'EOF and BOF True means no records - do nothing
            Else

                ' Moves to the first record so each call scans the whole recordset, wherever an
                ' earlier call left the position.
                vrstCompanys.MoveFirst()
                While Not vrstCompanys.EOF
                    lstrFoundCompany = vrstCompanys.Fields("strCompanyName").Value
                    If UCase(Microsoft.VisualBasic.Left(lstrFoundCompany, Len(vstrCompany))) = UCase(vstrCompany) Then
                        lintIndex = ReturnListindex(rcboCombo, lstrFoundCompany)
                        ' Names that are in the recordset but not in the combo are skipped, and
                        ' the scan goes on.
                        If lintIndex <> -1 Then
                            .SelectedIndex = lintIndex
                            ' Leaves the typed prefix unselected and highlights the rest. For
                            ' example, typing "Ac" with a match of "Acme Ltd" gives SelectionStart
                            ' 2 and SelectionLength 6.
                            .SelectionStart = llngLengthOfSearch
                            .SelectionLength = Len(lstrFoundCompany) - llngLengthOfSearch
                            lblnResult = True
                            Exit While
                        End If
                    End If
                    vrstCompanys.MoveNext()
                End While
            End If
        End With

        SetComboCompanyNew = lblnResult

PROC_EXIT:
        ' Puts back the pointer saved on entry after a normal finish.
        System.Windows.Forms.Cursor.Current = lcurOldPointer
        Exit Function


PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.SetComboCompany"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        'called by - many
        'calls - none
        '
        'Arguments -
        '         rcboCombo     The combobox
        '         vstrCompany   The company being searched for
        'Changed - Remember to reset the screen cursor!!!
        '          ADO now

    End Function

End Class
