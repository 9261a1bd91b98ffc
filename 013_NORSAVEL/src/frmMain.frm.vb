' Backs the main employee form, whose handlers control employee creation and field entry, together
' with public routines that adjust loan-type additions/deductions and AEO figures against pay
' history. Creating an employee is gated by the registration PIN group, demo mode or the licensed
' employee count; on success a fresh clsEmployee becomes gobjGlobalData.CurrentEmployee before the
' maintenance screen opens in insert mode. Field handlers share the form-level Dirty, Populated
' and Calculated flags, and filter keystrokes through ValidDigit or ValidAlphaNumeric, treating a
' returned 0 as a rejected key. Most error handlers tag Err.Source with the routine name when the
' error came from this project, then re-raise it.
#Region " Imports "

Imports System.ServiceProcess
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsEmployees
Imports VELRERIX.clsEmployee

#End Region

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region
#Region "Classes"

#End Region
#Region "Public Methods"

    Private Sub cmdNewEmployee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewEmployee.Click

        ' Errors here are shown to the user through DisplayErrorMessage rather than re-raised, so
        ' a failure never escapes the click event.
        On Error GoTo ErrHand
        Dim pstrCharacter As String
        Dim pintLength As Integer
        'Check number of employees processed by system, and report if limit has been reached

        If LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 7 Then
            pstrCharacter = gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
            pintLength = pstrCharacter.Length
            pstrCharacter = 8 & RightString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3)
        Else
            pstrCharacter = gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
            pintLength = pstrCharacter.Length
        End If

        ' Any listed group value or demo mode skips the licence check entirely; otherwise a new
        ' employee is allowed only while the count from TorteTecSelectEntityCount is strictly
        ' below MaxEmployees, so a count equal to the limit is refused.
        If pstrCharacter = 8599 _
            Or pstrCharacter = 8999 Or pstrCharacter = 8699 _
            Or pstrCharacter = 8694 _
            Or pstrCharacter = 8696 _
            Or pstrCharacter = 8699 Or pstrCharacter = 8999 Or pstrCharacter = 8599 Or gobjGlobalData.DemoMode Or gobjVELRERIX.TorteTecSelectEntityCount("Employee", True) < gobjGlobalData.MaxEmployees Then
            ' The new record replaces whatever employee was current, and QPayMode is set before
            ' SetDefaultValues and the maintenance screen run.
            gobjGlobalData.CurrentEmployee = Nothing

            gobjGlobalData.CurrentEmployee = New clsEmployee
            gobjGlobalData.CurrentEmployee.QPayMode = True
            SetDefaultValues()
            frmMDI.EmployeeMaintenance(qgModificationModeEnum.qgModificationModeInsert)
        Else
            Dim pstrMessage As String
            pstrMessage = "The maximum number of employees has been reached for the current license."
            DisplayInformationMessage(pstrMessage)
        End If

        Exit Sub
ErrHand:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "frmMain.cmdNewEmployee_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With

    End Sub
    Private Sub txtTargetNetPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetNetPay.TextChanged

        With frmMDI
            ' The calc-type match ignores case because both sides are upper-cased; any other calc
            ' type leaves Calculated and the control states untouched.
            If UCase(.cboCalcType.Text) = "NET TO GROSS" Then
                Calculated = False
                EnableControls(True, True, False)
            End If
        End With


    End Sub
    Private Sub txtTargetNetPay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetNetPay.Enter


        SelectText(txtTargetNetPay)

    End Sub
    Private Sub txtTargetNetPay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTargetNetPay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim dblBasicRateHours As Double

        ' An empty box becomes "0.00" so the later arithmetic always has a number to read.
        If txtTargetNetPay.Text = "" Then
            txtTargetNetPay.Text = "0.00"
        Else
            FormatNumber_Renamed(txtTargetNetPay, 2)
        End If
        ' For non-salaried employees, basic hours are derived as target net divided by basic rate;
        ' for example 300.00 / 7.50 gives 40, written back using the currency format.
        If Not gobjGlobalData.CurrentEmployee.Salaried Then
            ' The rate must be above zero, which keeps the division below from dividing by zero;
            ' this handler never sets Cancel, so focus always moves on.
            If txtBasicRate.Text > 0 Then

                dblBasicRateHours = txtTargetNetPay.Text / txtBasicRate.Text
                txtBasicHours.Text = FormatString(dblBasicRateHours, mstr_CURRENCY_FORMAT)


            End If
        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtTaxAtWM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxAtWM.TextChanged

        Dirty = True

    End Sub
    Private Sub txtTaxAtWM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxAtWM.Enter


        SelectText(txtTaxAtWM)
    End Sub
    Private Sub txtTaxAtWM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxAtWM.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' A zero back from ValidDigit marks the key as refused, and setting Handled keeps it out
        ' of the box.
        KeyAscii = ValidDigit(KeyAscii, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtTaxAtWM_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxAtWM.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' ValidateControl is keyed by the control's name; a failed check sets Cancel, which keeps
        ' focus in the box.
        If Not ValidateControl((txtTaxAtWM.Name)) Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtTaxCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxCode.TextChanged

        Dirty = True

    End Sub
    Private Sub txtTaxCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxCode.Enter


        SelectText(txtTaxCode)


    End Sub
    Private Sub txtTaxCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


        KeyAscii = ValidAlphaNumeric(KeyAscii, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub
    Private Sub txtTaxCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrHand

        If Not ValidateControl((txtTaxCode.Name)) Then
            Cancel = True
        End If

        ' Only codes beginning "CT" that differ from the employee's stored CurTaxCode need
        ' confirmation; other codes pass with just the ValidateControl result.
        If LeftString(txtTaxCode.Text, 2) = "CT" Then
            If txtTaxCode.Text <> gobjGlobalData.CurrentEmployee.CurTaxCode Then

                Dim RetVal As Integer
                RetVal = MsgBox("Are you sure you want to change the tax code from " & gobjGlobalData.CurrentEmployee.CurTaxCode & " to " & txtTaxCode.Text, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)


                ' 7 is vbNo, so declining restores the stored code; Cancel from ValidateControl
                ' still applies either way.
                If RetVal = 7 Then
                    txtTaxCode.Text = gobjGlobalData.CurrentEmployee.CurTaxCode
                End If

            End If
        End If

        GoTo ExitHere
' Errors are re-raised with this routine's name as source, so the caller sees them rather than the
' Cancel assignment.
ErrHand:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "frmMain.txtTaxCode_Validate"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

ExitHere:

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtThisEmpTaxableGross_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtThisEmpTaxableGross.TextChanged

        ' Dirty is only set once Populated is true, so filling the box while the form loads does
        ' not mark the record changed.
        If Populated Then
            Dirty = True

            If Not gobjGlobalData.CurrentEmployee.QPayMode Then
                ClearArithmeticText(txtThisEmpTaxableGross)
            End If
        End If

    End Sub
    Private Sub txtThisEmpTaxableGross_Enter(ByVal eventSender As Object, ByVal e As System.EventArgs) Handles txtThisEmpTaxableGross.Enter


        SelectText(txtThisEmpTaxableGross)

    End Sub
    Private Sub txtThisEmpTaxableGross_KeyPress(ByVal eventSender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThisEmpTaxableGross.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        Dim strMessage As String
        Dim strArithBreakdown As String = ""
        Dim lngPointPosition As Long

        ' Outside QPay mode, ArithmeticCalcSetup gets first chance at the key so an arithmetic
        ' expression can be typed; only if it declines is the key filtered as a digit, and its
        ' breakdown text becomes the tooltip, an empty string clearing it.
        If Not gobjGlobalData.CurrentEmployee.QPayMode Then
            If Not ArithmeticCalcSetup(txtThisEmpTaxableGross, KeyAscii, strArithBreakdown) Then
                KeyAscii = ValidDigit(KeyAscii, False, True)
            End If
        Else
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If
        ToolTip1.SetToolTip(txtThisEmpTaxableGross, strArithBreakdown)

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
        KeyAscii = ValidDigit(KeyAscii, False, True)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
        ' A second point is refused when the text already holds one.
        If txtThisEmpTaxableGross.Text.IndexOf(".") >= 0 And e.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            e.Handled = True
        End If

        'check how many decimal places have been entered.
        If txtThisEmpTaxableGross.Text.Length <> txtThisEmpTaxableGross.SelectionLength Then
            ' Codes of 26 and below, such as backspace (8), are control keys and are never blocked
            ' by this check.
            If KeyAscii > 26 Then
                lngPointPosition = txtThisEmpTaxableGross.Text.IndexOf(".")
                If txtThisEmpTaxableGross.SelectionStart > lngPointPosition Then
                    If txtThisEmpTaxableGross.SelectedText.Length = 0 Then
                        ' A key is refused when the caret sits after a point that is not the first
                        ' character, nothing is selected, and exactly two digits already follow
                        ' the point; for example "12.34" has its point at 2 and length 5 = 2 + 3,
                        ' so typing a further digit at the end is refused. The text "0.00" is
                        ' exempt, and text without a point gives an index of -1, which fails the
                        ' first test.
                        If lngPointPosition > 0 And txtThisEmpTaxableGross.Text.Trim.Length = lngPointPosition + 3 And txtThisEmpTaxableGross.Text <> "0.00" Then
                            strMessage = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txtThisEmpTaxableGross_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtThisEmpTaxableGross.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim bolCorrectDecimalPlaces As Boolean
        Dim strArithBreakdown As String = ""

        If Not gobjGlobalData.CurrentEmployee.QPayMode Then
            ' Outside QPay mode any typed expression is evaluated before the box is formatted to
            ' two decimals, and its breakdown is shown as the tooltip.
            bolCorrectDecimalPlaces = ArithmeticCalculation(txtThisEmpTaxableGross, strArithBreakdown)
        End If

        ToolTip1.SetToolTip(txtThisEmpTaxableGross, strArithBreakdown)

        FormatNumber_Renamed(txtThisEmpTaxableGross, 2)

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtThisEmpTaxPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtThisEmpTaxPaid.TextChanged

        Dirty = True

    End Sub
    Private Sub txtThisEmpTaxPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtThisEmpTaxPaid.Enter


        SelectText(txtThisEmpTaxPaid)

    End Sub
    Private Sub txtThisEmpTaxPaid_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThisEmpTaxPaid.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        Dim strMessage As String
        Dim lngPointPosition As Long

        ' Unlike the taxable gross box, this box accepts only filtered digits, with no arithmetic
        ' entry, under the same single-point and two-decimal rules.
        KeyAscii = ValidDigit(KeyAscii, False, True)

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
        If txtThisEmpTaxPaid.Text.IndexOf(".") >= 0 And e.KeyChar = "." Then
            strMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            e.Handled = True
        End If


        'check how many decimal places have been entered.
        If txtThisEmpTaxPaid.Text.Length <> txtThisEmpTaxPaid.SelectionLength Then
            If KeyAscii > 26 Then
                lngPointPosition = txtThisEmpTaxPaid.Text.IndexOf(".")
                If txtThisEmpTaxPaid.SelectionStart > lngPointPosition Then
                    If txtThisEmpTaxPaid.SelectedText.Length = 0 Then
                        If lngPointPosition > 0 And txtThisEmpTaxPaid.Text.Trim.Length = lngPointPosition + 3 And txtThisEmpTaxPaid.Text <> "0.00" Then
                            strMessage = "Only 2 decimal places may be entered."
                            DisplayValidationMessage(strMessage)
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txtThisEmpTaxPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtThisEmpTaxPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        FormatNumber_Renamed(txtThisEmpTaxPaid, 2)

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Removes loan-type additions/deductions whose brought-forward deduction has reached the loan
    ''' amount, both from storage and from the passed collection, but only when the employee's last
    ''' pay is closed; it returns True after the loop whatever each delete returned.
    ''' </summary>
    Public Function DeleteDeductionsWithNoBalance(ByRef rcolEmployeeAdditionDeductions As clsEmployeeAdditionDeductions,
                                                  ByVal vobjEmployee As clsEmployee, ByVal vobjPay As clsPay) As Boolean

        On Error GoTo ErrHand

        Dim blnSuccess As Boolean
        Dim i As Integer
        Dim pintNextAED As Integer
        Dim pstrAdditiondeductionstoremove As String = ""

        If vobjEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed Then

            For i = 1 To rcolEmployeeAdditionDeductions.Count
                With rcolEmployeeAdditionDeductions(i)
                    ' A record qualifies when it has a loan and BFLoanDeduction is at least
                    ' LoanAmount, e.g. loan 100.00 with 100.00 already deducted.
                    If .LoanAmount > 0 And .BFLoanDeduction >= .LoanAmount Then
                        ' Prepending each index builds the list in descending order, e.g. indices
                        ' 2 then 5 give "5,2,", so removing the highest first leaves the lower
                        ' positions in the 1-based collection still valid.
                        pstrAdditiondeductionstoremove = i & "," & pstrAdditiondeductionstoremove
                    End If
                End With

            Next

            ' The loop only ends once the list string is empty, so it relies on GetNextStr
            ' consuming each index it returns from the ByRef string.
            Do While Len(pstrAdditiondeductionstoremove) <> 0
                pintNextAED = GetNextStr(pstrAdditiondeductionstoremove, ",")
                blnSuccess = gobjVELRERIX.TorteTecDeleteEntity("EmployeeAdditionDeduction", rcolEmployeeAdditionDeductions.Item(pintNextAED))

                rcolEmployeeAdditionDeductions.Remove(pintNextAED)
            Loop

        End If

        Return True

ErrHand:

        With Err

            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "frmMain.DeleteDeductionsWithNoBalance"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

        Return blnSuccess

    End Function

    ''' <summary>
    ''' For each addition/deduction already stored against the given pay, the matching loan records
    ''' in both passed collections have that pay's amount taken back off their brought-forward
    ''' deduction and their outstanding balance recomputed; if the stored rows cannot be loaded
    ''' nothing changes and True is still returned.
    ''' </summary>
    Public Function AdjustEmpAddDed(ByVal vlngPKPay As Integer,
                                    ByRef rcolEmployeeAdditionDeductions As clsEmployeeAdditionDeductions,
                                    ByRef rcolPayDeductions As clsPayAdditionDeductions) As Boolean
        On Error GoTo ErrHand

        Dim pcolPayAdditionDeductions As clsPayAdditionDeductions = New clsPayAdditionDeductions
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", vlngPKPay, pcolPayAdditionDeductions) Then
            For i = 1 To pcolPayAdditionDeductions.Count
                For k = 1 To rcolPayDeductions.Count
                    If pcolPayAdditionDeductions.Item(i).FKAdditionDeduction = rcolPayDeductions(k).FKAdditionDeduction Then
                        For j = 1 To rcolEmployeeAdditionDeductions.Count
                            ' Matching is by FKAdditionDeduction, and only employee records with a
                            ' LoanAmount above zero are adjusted.
                            If rcolPayDeductions(k).FKAdditionDeduction = rcolEmployeeAdditionDeductions(j).FKAdditionDeduction And rcolEmployeeAdditionDeductions(j).LoanAmount > 0 Then
                                With rcolEmployeeAdditionDeductions.Item(j)
                                    ' Example: loan 100.00, employee BFLoanDeduction 60.00 and
                                    ' stored pay amount 20.00 give a new BFLoanDeduction of 40.00;
                                    ' the balance uses the stored pay row's BFLoanDeduction, so
                                    ' 100.00 - 60.00 gives 40.00.
                                    .BFLoanDeduction = FormatString(.BFLoanDeduction - pcolPayAdditionDeductions.Item(i).Amount, mstr_CURRENCY_FORMAT)
                                    .BFLoanAmount = FormatString(.LoanAmount - pcolPayAdditionDeductions.Item(i).BFLoanDeduction, mstr_CURRENCY_FORMAT)
                                    ' A balance equal to the whole loan, which happens when the
                                    ' stored BFLoanDeduction is zero, is recorded as 0 instead.
                                    If .BFLoanAmount = .LoanAmount Then
                                        .BFLoanAmount = 0
                                    End If
                                End With
                                With rcolPayDeductions(k)
                                    ' The pay-side row gets the same subtraction, but its balance
                                    ' is computed from its own new BFLoanDeduction; e.g. 60.00 -
                                    ' 20.00 = 40.00 leaves a balance of 100.00 - 40.00 = 60.00,
                                    ' forced to 0 when the deduction equals the whole loan.
                                    .BFLoanDeduction = FormatString(.BFLoanDeduction - pcolPayAdditionDeductions.Item(i).Amount, mstr_CURRENCY_FORMAT)
                                    .BFLoanAmount = FormatString(rcolEmployeeAdditionDeductions(j).LoanAmount - .BFLoanDeduction, mstr_CURRENCY_FORMAT)
                                    If .BFLoanDeduction = rcolEmployeeAdditionDeductions(j).LoanAmount Then
                                        .BFLoanAmount = 0
                                    End If
                                End With
                            End If
                        Next
                    End If
                Next
            Next
        End If

        Return True

ErrHand:

        With Err

            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "frmMain.AdjustEmpAddDed"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Adjusts the AEO collections from the current employee's earlier pays, but only when that
    ''' employee has at least one pay and the last one is opened or closed; the detailed work is
    ''' done in AdjustAEOByPreviousPay.
    ''' </summary>
    Public Function AdjustEmpAEO(ByRef rcolEmployeeAEOs As clsEmployeeAEOs,
                                    ByRef rcolPayAEOs As clsPayAEOs) As Boolean

        On Error GoTo ErrHand

        Dim rcolPays As clsPays = New clsPays
        Dim i As Integer
        Dim blnSuccess As Boolean

        blnSuccess = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, rcolPays)

        ' The Count check, not blnSuccess, decides whether to continue, so a failed select that
        ' leaves the collection empty just skips the adjustment.
        If rcolPays.Count > 0 Then
            If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusOpened Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed Then
                AdjustAEOByPreviousPay(rcolEmployeeAEOs, rcolPayAEOs, rcolPays)
            End If
        End If

        Return True

ErrHand:

        With Err

            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "frmMain.AdjustEmpAEO"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Carries year-end figures forward from the last entry of the end-of-year AEO collection: its
    ''' CFPERAmount is added to the protected earnings and its CFDeficitAmount to the loan
    ''' deduction, both returned ByRef.
    ''' </summary>
    Public Function AdjustAEOByEndOfYearPayAEO(ByVal vobjEmployeeAEO As clsEmployeeAEO, ByRef rcolEndOfYearPayAEOs As clsEndOfYearPayAEOs, ByVal vlngPayFreqMultiplier As Integer, ByVal vdblLoanDeduction As Double,
            ByRef rdblProtectedEarnings As Double, ByRef rdblDeduction As Double, ByVal vdblProtectedEarn As Double) As Boolean

        On Error GoTo ErrHand

        Dim blnSuccess As Boolean = False

        ' The collection is indexed by Count as its last entry; with an empty collection the
        ' lookup fails and the error is re-raised. Example: protected earnings 150.00 plus
        ' CFPERAmount 25.50 gives 175.50.
        rdblProtectedEarnings = FormatString(vdblProtectedEarn + rcolEndOfYearPayAEOs(rcolEndOfYearPayAEOs.Count).CFPERAmount, mstr_CURRENCY_FORMAT)
        rdblDeduction = FormatString(vdblLoanDeduction + rcolEndOfYearPayAEOs(rcolEndOfYearPayAEOs.Count).CFDeficitAmount, mstr_CURRENCY_FORMAT)
        blnSuccess = True

        Return blnSuccess

ErrHand:

        With Err

            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "frmMain.AdjustAEOByEndOfYearPayAEO"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

#End Region

End Class
