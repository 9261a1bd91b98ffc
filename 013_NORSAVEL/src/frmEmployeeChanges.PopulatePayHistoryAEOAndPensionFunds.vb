Option Strict Off
Option Explicit On

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ' Set just before code changes chkDirector, so the change handler skips its checks once.
    Private mblnIgnoreCheckState As Boolean

    ''' <summary>
    ''' Copies the focused lvwPayHistory row (the first row when none has focus) into the pay rate
    ''' edit line. List row n holds mcolPayHistorys item n + 1.
    ''' </summary>
    Private Function PopulateCurrentPayHistory() As Boolean

        Dim lblnPopulated As Boolean
        Dim lintRow As Integer

        On Error GoTo ErrLabel

        lblnPopulated = Populated
        Populated = False

        With lvwPayHistory
            If .Items.Count > 0 And mcolPayHistorys.Count > 0 Then
                If .FocusedItem Is Nothing Then
                    lintRow = 0
                Else
                    lintRow = .FocusedItem.Index
                End If

                With mcolPayHistorys.Item(lintRow + 1)
                    cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(cboPayFrequency, .FKPayFrequency)
                    cboCalculationType.SelectedIndex = GetListIndexFromItemDataCbo(cboCalculationType, .CalculationType)
                    If cboCalculationType.SelectedIndex = -1 And cboCalculationType.Items.Count > 0 Then
                        cboCalculationType.SelectedIndex = 0
                    End If

                    If .Salaried Then
                        chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    txtStandardHours.Text = FormatString(CStr(.StdHours), mstr_CURRENCY_FORMAT)
                    txtRatePerHour.Text = FormatString(CStr(.PayRate), "###################0.0000")
                    txtPayRate.Text = FormatString(CStr(.Salary), mstr_CURRENCY_FORMAT)

                    ' An unset start date (1/1/1800) leaves the effective date blank.
                    If EffectiveDateCbo Then
                        If .StartDate = #1/1/1800# Or .StartDate = DateNotDefined() Then
                            cboEffectiveDate.SelectedIndex = -1
                        Else
                            cboEffectiveDate.Text = FormatString(.StartDate, DateFormat())
                        End If
                    Else
                        mecEffectiveDate.Mask = ""
                        If .StartDate = #1/1/1800# Or .StartDate = DateNotDefined() Then
                            mecEffectiveDate.Text = ""
                        Else
                            mecEffectiveDate.Text = FormatString(.StartDate, DateFormat())
                        End If
                        mecEffectiveDate.Mask = DateMask()
                    End If
                End With
            End If
        End With

        Populated = lblnPopulated
        PopulateCurrentPayHistory = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentPayHistory"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Copies the focused lvwAEO row (the first row when none has focus) into the AEO edit line.
    ''' List row n holds mcolEmployeeAEOs item n + 1; with no rows the edit line is cleared.
    ''' </summary>
    Private Function PopulateCurrentAEO() As Boolean

        Dim lblnPopulated As Boolean
        Dim lintRow As Integer

        On Error GoTo ErrLabel

        lblnPopulated = Populated
        Populated = False

        ClearEditLineAEO()

        With lvwAEO
            If .Items.Count > 0 And mcolEmployeeAEOs.Count > 0 Then
                If .FocusedItem Is Nothing Then
                    lintRow = 0
                Else
                    lintRow = .FocusedItem.Index
                End If
                .Items(lintRow).Selected = True

                With mcolEmployeeAEOs.Item(lintRow + 1)
                    cboOrderType.SelectedIndex = GetListIndexFromItemDataCbo(cboOrderType, .FKLUAEO)
                    txtProtectedEarnings.Text = FormatString(.ProtectedEarnings, mstr_CURRENCY_FORMAT)
                    txtAOEIssuingBodyReference.Text = .AOEIssuingBodyReference
                    txtReference.Text = .AEOReferenceNumber
                    txtAEOStartingAmount.Text = FormatString(.LoanAmount, mstr_CURRENCY_FORMAT)
                    txtAEOAmount.Text = FormatString(.LoanDeduction, mstr_CURRENCY_FORMAT)
                    If .LoanAmount > 0 Then
                        txtAEOBalance.Text = FormatString(.LoanAmount - .BFLoanDeduction, mstr_CURRENCY_FORMAT)
                    End If

                    If .AEODateOfIssue <> AEODateNotDefined() Then mecDateofIssue.Text = FormatString(.AEODateOfIssue, DateFormat())
                    If .AEODateReceived <> AEODateNotDefined() Then mecAEODateReceived.Text = FormatString(.AEODateReceived, DateFormat())
                    If .RBStartDate <> DateNotDefined() Then mecAEOStartDate.Text = FormatString(.RBStartDate, DateFormat())
                    If .FinishDate <> AEODateNotDefined() Then mecFinishDate.Text = FormatString(.FinishDate, DateFormat())

                    If .PaymentsFinished Then
                        chkPaymentFinished.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkPaymentFinished.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .AEOApplyAdminCharge Then chkApplyAdminCharge.CheckState = System.Windows.Forms.CheckState.Checked
                    If .CAOEARequired Then chkCAOEARequired.CheckState = System.Windows.Forms.CheckState.Checked
                End With
            End If
        End With

        Populated = lblnPopulated
        PopulateCurrentAEO = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads a saved employee's pension funds into mcolEmployeePensionFunds and shows the main and
    ''' additional funds. A new employee (no key yet) keeps the funds already in the collection.
    ''' </summary>
    Private Function PopulatePensionFunds() As Boolean

        Dim lobjEmployeePensionFund As VELRERIX.clsEmployeePensionFund

        On Error GoTo ErrLabel

        If gobjGlobalData.CurrentEmployee.PKEmployee > 0 Then
            mcolEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
            Call gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), mcolEmployeePensionFunds, "")
        End If

        For Each lobjEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
            If Not lobjEmployeePensionFund.AEPension Then
                If lobjEmployeePensionFund.MainPension Then
                    PopulatePensionFundMainOrAdditional(lobjEmployeePensionFund, modEnums.qgPensionFundType.qgMainPensionFund)
                Else
                    PopulatePensionFundMainOrAdditional(lobjEmployeePensionFund, modEnums.qgPensionFundType.qgAdditionalPensionFund)
                End If
            End If
        Next lobjEmployeePensionFund

        PopulatePensionFunds = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulatePensionFunds"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows the auto-enrolment fund held in mcolEmployeePensionFunds, the reverse of
    ''' PopulatePensionFundCollection for the AE fund.
    ''' </summary>
    Private Function PopulateAEPensionFunds() As Boolean

        Dim lblnPopulated As Boolean
        Dim lobjEmployeePensionFund As VELRERIX.clsEmployeePensionFund

        On Error GoTo ErrLabel

        lblnPopulated = Populated
        Populated = False

        For Each lobjEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
            If lobjEmployeePensionFund.AEPension Then
                With lobjEmployeePensionFund
                    cboAEFundName.SelectedIndex = GetListIndexFromItemDataCbo(cboAEFundName, CInt(.FKPensionFund))
                    txtAESchemeReference.Text = .EmployeeSchemeRef

                    If .EmployeePercentage Then
                        chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked
                        txtAEEmployeeValue.Text = FormatString(.EePercent, mstr_CURRENCY_FORMAT)
                    Else
                        chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
                        txtAEEmployeeValue.Text = FormatString(.MPEE, mstr_CURRENCY_FORMAT)
                    End If

                    If .EmployerPercentage Then
                        chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked
                        txtAEEmployerValue.Text = FormatString(.ErPercent, mstr_CURRENCY_FORMAT)
                    Else
                        chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
                        txtAEEmployerValue.Text = FormatString(.MPER, mstr_CURRENCY_FORMAT)
                    End If

                    If .EeAVCPercentage Then
                        chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked
                        txtEmployeeAVCValue.Text = FormatString(.EEPerAVCValue, mstr_CURRENCY_FORMAT)
                    Else
                        chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
                        txtEmployeeAVCValue.Text = FormatString(.EmpAVCValue, mstr_CURRENCY_FORMAT)
                    End If

                    chkDBTransitionalPeriod.Checked = .DBTransitionalPeriod
                    chkSalaryExchange.Checked = .SalaryExchange
                    txtNICReinvestment.Text = FormatString(.ErNICReinvestment, mstr_CURRENCY_FORMAT)

                    mecPensionEndDate.Mask = ""
                    If .PensionEndDate = #1/1/1800# Or .PensionEndDate = DateNotDefined() Then
                        mecPensionEndDate.Text = ""
                    Else
                        mecPensionEndDate.Text = FormatString(.PensionEndDate, DateFormat())
                    End If
                    mecPensionEndDate.Mask = DateMask()

                    cboAEGroup.SelectedIndex = GetListIndexFromItemDataCbo(cboAEGroup, CInt(.FKAEGroup))
                    cboPaymentSource.SelectedIndex = GetListIndexFromItemDataCbo(cboPaymentSource, CInt(.FKPaymentSource))
                End With
            End If
        Next lobjEmployeePensionFund

        Populated = lblnPopulated
        PopulateAEPensionFunds = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateAEPensionFunds"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' A costing row with no department, "(None)", carries no allocation, so its percentage is
    ''' set to zero.
    ''' </summary>
    Private Sub CheckForDeptCostingNone(ByVal vcboDepartment As System.Windows.Forms.ComboBox, ByRef rtxtPercentage As System.Windows.Forms.TextBox)

        If vcboDepartment.Text = "(None)" Then
            rtxtPercentage.Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
        End If

    End Sub

    ''' <summary>
    ''' The leaving date entered on the form, or the saved one when the box holds no date.
    ''' </summary>
    Private Function ReturnLeaveDate() As Date

        If IsDate(mecDateLeft.Text) Then
            ReturnLeaveDate = CDate(mecDateLeft.Text)
        Else
            ReturnLeaveDate = gobjGlobalData.CurrentEmployee.LeaveDate
        End If

    End Function

    ''' <summary>
    ''' After an employee becomes a leaver, warns when a sickness absence is recorded after the
    ''' leaving date: no SSP is paid after leaving.
    ''' </summary>
    Private Function CheckLastSSPDate() As Boolean

        Dim lobjEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim ldtmLeaveDate As Date

        On Error GoTo ErrLabel

        CheckLastSSPDate = True
        ldtmLeaveDate = ReturnLeaveDate()

        If ldtmLeaveDate > #1/1/1800# Then
            If lobjEmployeeAbsence.IsEmployeeAbsenceInDateRangeByEmployeeAndAbsenceType(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), GalneRen.Payroll.Enums.AbsenceType.SickPay, DateAdd(DateInterval.Day, 1, ldtmLeaveDate), Date.MaxValue.Date) Then
                DisplayWarningMessage("Sickness is recorded after the leaving date. SSP will not be paid after the employee has left.")
                CheckLastSSPDate = False
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.CheckLastSSPDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' False when a statutory maternity, paternity, adoption or shared parental absence is
    ''' recorded after the leaving date.
    ''' </summary>
    Private Function CheckLastStatutoryDate() As Boolean

        Dim lobjEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim ldtmLeaveDate As Date
        Dim lenmAbsenceType As GalneRen.Payroll.Enums.AbsenceType

        On Error GoTo ErrLabel

        CheckLastStatutoryDate = True
        ldtmLeaveDate = ReturnLeaveDate()

        If ldtmLeaveDate > #1/1/1800# And gobjGlobalData.CurrentEmployee.PKEmployee > 0 Then
            For Each lenmAbsenceType In New GalneRen.Payroll.Enums.AbsenceType() {GalneRen.Payroll.Enums.AbsenceType.MaternityPay, GalneRen.Payroll.Enums.AbsenceType.PaternityPay, GalneRen.Payroll.Enums.AbsenceType.AdoptionPay, GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay}
                If lobjEmployeeAbsence.IsEmployeeAbsenceInDateRangeByEmployeeAndAbsenceType(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lenmAbsenceType, DateAdd(DateInterval.Day, 1, ldtmLeaveDate), Date.MaxValue.Date) Then
                    CheckLastStatutoryDate = False
                    Exit For
                End If
            Next
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.CheckLastStatutoryDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The start period label follows the pay frequency: a week for weekly frequencies, a month
    ''' for the others.
    ''' </summary>
    Private Sub SetPayLabels()

        If InStr(1, UCase(cboPayFrequency.Text), "WEEK") > 0 Then
            lblStartPayWeekMonth.Text = "Start at Pay Week"
        Else
            lblStartPayWeekMonth.Text = "Start at Pay Month"
        End If

    End Sub

    ''' <summary>
    ''' Turns a pay frequency name from the LUPayFrequency table into its qgPayFrequencyEnum value
    ''' (GalneRen's PayFrequency has the same numbers); an unknown name gives qgPayFrequencyNone.
    ''' </summary>
    Private Sub ReturnPayFreqAsEnum(ByVal vstrPayFrequency As String, ByRef rlngPayFrequency As Integer)

        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone

        Call New GalneRen.Payroll.clsPayFrequency().GetPayFrequencyEnumFromDescription(vstrPayFrequency, True, enmPayFrequency)
        rlngPayFrequency = enmPayFrequency

    End Sub

    ''' <summary>
    ''' Sets the start period label for the frequency and, after a change by the user with a join
    ''' date inside the current tax year, the start pay week or month from that date.
    ''' </summary>
    Private Sub PopulateStartAtWM(ByVal vlngPayFrequency As Integer)

        Dim lobjPayFrequency As DataItem

        On Error GoTo ErrLabel

        Select Case vlngPayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly, qgPayFrequencyEnum.qgPayFrequency2Weekly, qgPayFrequencyEnum.qgPayFrequency4Weekly
                lblStartPayWeekMonth.Text = "Start at Pay Week"
            Case Else
                lblStartPayWeekMonth.Text = "Start at Pay Month"
        End Select

        ' The start period is only worked out again for a change made by the user, so a loaded
        ' employee keeps the stored value.
        If Populated And cboPayFrequency.SelectedIndex >= 0 And IsDate(mecDateJoined.Text) Then
            If IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecDateJoined.Text)) Then
                lobjPayFrequency = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)
                txtStartPayWM.Text = CStr(GetStartPayWM(CDate(mecDateJoined.Text), gobjGlobalData.CurrentCompany.PKCompany, CLng(lobjPayFrequency.ID)))
            End If
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateStartAtWM"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Shown once after a save that changed the payment method.
    ''' </summary>
    Private Sub PayMethodMessages()

        If cboPayMethod.Text = "BACS" Then
            DisplayInformationMessage("The payment method is now BACS. Check the employee's bank sort code and account number.")
        Else
            DisplayInformationMessage("The payment method is now " & cboPayMethod.Text & ".")
        End If

    End Sub

End Class
