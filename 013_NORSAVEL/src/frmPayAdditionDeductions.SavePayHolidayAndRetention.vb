' Keeps the form's holiday-pay and retention records in step with its controls and with the
' employee's earlier pays. The form's collections are shared by all the routines: mcolPayHolidays,
' mcolPayAdditions and mcolPayDeductions. Its customer and billing-rate combos and the pay held by
' frmMain feed the rows that get created. Holiday credits taken on the first holiday record become
' the amount of a matching pay addition, and a "Retention Labour" deduction row is added or
' reused. Holiday day counts and carried-forward totals are worked out from the form's dates and
' records. Each routine traps errors with On Error, shows them through DisplayErrorMessage and
' then returns False.
Imports VELRERIX
Imports ADODB

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form


#Region "Variables"

#End Region

#Region "Constants"
#End Region

#Region "Controls"
#End Region

    Public Function SavePayHolidayAddition(Optional ByVal vblnSubcontractor As Boolean = False) As Boolean
        ' Passed to ReturnHolidayAddition and read afterwards. If it is still True after the loop
        ' below, no addition row matched the holiday key, so a new one is created.
        Dim mint_ReturnedHolidayAddition As Boolean

        Dim mintHolidayAddition As Integer
        Dim mobjCustomerDataItem As DataItem

        Dim lfrmMain As frmMain
        Dim lcolForms As FormCollection
        Dim mobjPayAdditionDeduction As clsPayAdditionDeduction

        'error handler
        On Error GoTo ErrLabel

        ' Starting at True means that with no holiday records nothing is changed and the function
        ' still returns True.
        mint_ReturnedHolidayAddition = True

        If mcolPayHolidays.Count > 0 Then
            mint_ReturnedHolidayAddition = False

            ' The flag and the holiday addition key are read again right after this call, so both
            ' need to be set before the loop uses them.
            Call ReturnHolidayAddition(vblnSubcontractor, mint_ReturnedHolidayAddition, mintHolidayAddition)
            If Me.chkReleaseHolCredits.Checked = True Then
                ' With release ticked, the remaining credit balance is added to what has been
                ' taken. For example, 3.5 taken plus a balance of 2 gives 5.5, and that total
                ' becomes the addition amount.
                mcolPayHolidays.Item(1).HolidayPayCreditsTaken = mcolPayHolidays.Item(1).HolidayPayCreditsTaken + mdblHolPayCreditsBalance
            End If
            ' Only nonzero credits lead to InsertHolidayAddition, after which the key and flag are
            ' looked up a second time.
            If mint_ReturnedHolidayAddition = False And mcolPayHolidays.Item(1).HolidayPayCreditsTaken <> 0 Then
                Call InsertHolidayAddition(False)
                Call ReturnHolidayAddition(vblnSubcontractor, mint_ReturnedHolidayAddition, mintHolidayAddition)
            End If

            ' Every addition row whose type matches the holiday key gets the credits-taken amount.
            ' A match clears the flag so that no duplicate row is added.
            For Each mobjPayAdditionDeduction In mcolPayAdditions.CollectionObj
                If mobjPayAdditionDeduction.FKAdditionDeduction = mintHolidayAddition Then
                    mobjPayAdditionDeduction.Amount = mcolPayHolidays.Item(1).HolidayPayCreditsTaken

                    'Refresh display (dirty)
                    mint_ReturnedHolidayAddition = False
                    ' RefreshAdditions can change DirtyAddition, so its value is saved first and
                    ' put back afterwards. Without this, refreshing the display alone would alter
                    ' the form's dirty state.
                    Dim lblnDirtyAddition As Boolean
                    lblnDirtyAddition = Me.DirtyAddition
                    RefreshAdditions()
                    Me.DirtyAddition = lblnDirtyAddition

                End If
            Next

            If mint_ReturnedHolidayAddition = True Then
                mobjPayAdditionDeduction = mcolPayAdditions.Add("")

                With mobjPayAdditionDeduction
                    ' A key of -1 marks a row that has not been stored yet.
                    .PKPayAdditionDeduction = -1
                    .FKAdditionDeduction = mintHolidayAddition

                    'bank & pay method
                    lcolForms = Application.OpenForms
                    .FKBankAccount = gobjGlobalData.FKBankAccount
                    .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                    ' Looks up the open main form by name to take the key of the pay being edited,
                    ' so frmMain must be open.
                    lfrmMain = lcolForms.Item("frmMain")
                    .FKPay = lfrmMain.Pay.PKPay

                    .Hours = False
                    .NumberOfHours = 0
                    .Rate = "0.0000"
                    .Amount = mcolPayHolidays.Item(1).HolidayPayCreditsTaken
                    ' No grossing up is applied: the grossed-up amount is set equal to the credits
                    ' taken.
                    .GrossedUpAmount = .Amount
                    .BFLoanAmount = 0
                    .BFLoanDeduction = 0

                    ' customer
                    If Me.cboCustomerCode.SelectedIndex >= 0 Then
                        ' The ID comes from the DataItem at the selected index. When nothing is
                        ' selected (index -1), the form's "none" customer key is used instead.
                        mobjCustomerDataItem = Me.cboCustomerCode.Items.Item(Me.cboCustomerCode.SelectedIndex)
                        .FKCustomer = mobjCustomerDataItem.ID
                    Else
                        .FKCustomer = mlngPKCustomerNone
                    End If

                    'billing rate
                    If Me.cboCustomerCode.SelectedIndex >= 0 Then
                        mobjCustomerDataItem = Me.cboBillingRateCode.Items.Item(Me.cboBillingRateCode.SelectedIndex)
                        .FKBillingRate = mobjCustomerDataItem.ID
                    Else
                        .FKBillingRate = mlngPKBillingRateNone
                    End If
                End With

            End If

        End If

        SavePayHolidayAddition = True
        Exit Function

ErrLabel:
        ' Only errors whose source is NORSAVEL are relabelled with this form and method; others
        ' keep their source. The function then returns False.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction." & "SavePayHolidayAddition"
        Call DisplayErrorMessage(Err)
    End Function
    Public Function SavePayRetentionDeduction() As Boolean
        Const lstrFUNCTIONNAME As String = "SavePayRetentionDeduction"

        Dim mintRetentionDeduction As Integer
        Dim mobjCustomerDataItem As DataItem

        Dim lfrmMain As frmMain
        Dim lcolForms As FormCollection

        Dim mobjCompanyDeduction As clsAdditionDeduction

        'error handler
        On Error GoTo ErrLabel

        Dim blnAdd As Boolean = True
        Dim mobjPayAdditionDeduction As New clsPayAdditionDeduction

        lcolForms = Application.OpenForms
        lfrmMain = lcolForms.Item("frmMain")
        'find the pk of "Retention Labour" deduction
        For Each mobjCompanyDeduction In mcolCompanyDeductions.CollectionObj
            If mobjCompanyDeduction.Description = "Retention Labour" Then
                mintRetentionDeduction = mobjCompanyDeduction.PKAdditionDeduction
                Exit For
            End If
        Next

        'is the "retention labour" already loaded up
        For Each mobjPayAdditionDeduction In mcolPayDeductions.CollectionObj
            If mobjPayAdditionDeduction.FKAdditionDeduction = mintRetentionDeduction Then
                blnAdd = False
                Exit For
            End If
        Next

        If blnAdd = True Then
            mobjPayAdditionDeduction = mcolPayDeductions.Add("")
        End If

        With mobjPayAdditionDeduction
            .FKAdditionDeduction = -1
            .FKPay = lfrmMain.Pay.PKPay

            .Hours = 0
            .NumberOfHours = 0
            .Rate = 0
            ' The retention amount is a fixed 50, whatever is on the form.
            .Amount = 50

            'bank & pay method
            .FKBankAccount = gobjGlobalData.FKBankAccount
            .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

            If Me.cboCustomerCode.SelectedIndex >= 0 Then
                mobjCustomerDataItem = Me.cboCustomerCode.Items.Item(Me.cboCustomerCode.SelectedIndex)
                .FKCustomer = mobjCustomerDataItem.ID
            Else
                .FKCustomer = mlngPKCustomerNone
            End If

            'billing rate
            If Me.cboCustomerCode.SelectedIndex >= 0 Then
                mobjCustomerDataItem = Me.cboBillingRateCode.Items.Item(Me.cboBillingRateCode.SelectedIndex)
                .FKBillingRate = mobjCustomerDataItem.ID
            Else
                .FKBillingRate = mlngPKBillingRateNone
            End If

            ' The reference typed on the form is copied across unchanged.
            .PayandBillRef = Me.txtPayandBillRef.Text
        End With

        SavePayRetentionDeduction = True
        lfrmMain = Nothing

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction." & lstrFUNCTIONNAME
        Call DisplayErrorMessage(Err)
    End Function
    Public Function PopulateCFHolsTaken() As Boolean
        Const lstrFUNCTIONNAME As String = "PopulateCFHolsTaken"

        Dim mobjPayHoliday As clsPayHoliday
        Dim mdblTemp As Double

        'error handler
        On Error GoTo ErrLabel

        ' Adds up the days taken on every holiday record of this pay.
        For Each mobjPayHoliday In mcolPayHolidays.CollectionObj
            mdblTemp = mdblTemp + mobjPayHoliday.HolidayTaken
        Next

        ' The sum goes through FormatString with "0.00" and back to Double before being added. For
        ' example, 1.5 and 2.25 taken on top of 10 brought forward gives 13.75 carried forward.
        mObjPay.CFHolsTaken = mObjPay.BFHolsTaken + CDbl(FormatString(CStr(mdblTemp), "0.00"))

        PopulateCFHolsTaken = True
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction." & lstrFUNCTIONNAME
        Call DisplayErrorMessage(Err)
    End Function
    Public Function PopulateHolidayTaken() As Boolean
        Dim mintHolDiff As Integer
        Const lstrFUNCTIONNAME As String = "PopulateHolidayTaken"

        'error handler
        On Error GoTo ErrLabel

        ' Days are filled in only for a holiday absence where the employee has a zero HolidayGPPer
        ' and no credits accrued carried forward.
        If Me.cboAbsences.Text = mstr_ABSENCE_HOLIDAY And _
        gobjGlobalData.CurrentEmployee.HolidayGPPer = 0 And _
        gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued = 0 Then
            If mcolPayHolidays.Count > 0 Then
                If mcolPayHolidays.Item(1).HolidayGPPer = 0 Then
                    If IsDate(mecStartDate.Text) And IsDate(mecEndDate.Text) Then
                        mintHolDiff = DateDiff(DateInterval.Day, CDate(mecStartDate.Text), CDate(mecEndDate.Text))
                    End If
                End If
            Else
                If IsDate(mecStartDate.Text) And IsDate(mecEndDate.Text) Then
                    mintHolDiff = DateDiff(DateInterval.Day, CDate(mecStartDate.Text), CDate(mecEndDate.Text))
                End If
            End If

            ' The count includes both end dates. For example, a start of the 1st and an end of the
            ' 5th gives a difference of 4, so 5.00 is shown. A negative difference or invalid
            ' dates leave the text unchanged.
            If mintHolDiff > 0 Then
                Me.txtHolidayTaken.Text = FormatString(CStr(mintHolDiff + 1), "0.00")
            End If
            ' The texts are compared directly: identical start and end give 1.00 even though the
            ' date difference is 0.
            If mecStartDate.Text = mecEndDate.Text Then
                Me.txtHolidayTaken.Text = FormatString(CStr(1), "0.00")
            End If
        End If

        PopulateHolidayTaken = True

        Exit Function
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction." & lstrFUNCTIONNAME
        Call DisplayErrorMessage(Err)
    End Function
    Public Function SetBFHoliday(ByRef rdblBFHolidayCreditsTaken As Double, ByRef rdblBFHolidayTaken As Double) As Boolean
        Dim mdblBFHolidayTakenTemp As Double
        Dim mdblBFHolidayCreditsTakenTemp As Double
        Const lstrFUNCTIONNAME As String = "SetBFHoliday"

        On Error GoTo ErrLabel

        ' Declared locally, so it hides the form's field of the same name, and the form's own
        ' holiday records are not changed.
        Dim mcolPayHolidays As clsPayHolidays
        Dim mcolPays As New clsPays
        Dim lobjPay As clsPay
        Dim mobjPayHoliday As clsPayHoliday

        If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, mcolPays, "") = True Then
            If mcolPays.Count > 0 Then
                ' Brought-forward values are taken from the employee's penultimate pay period, not
                ' from the current one.
                lobjPay = frmMain.GetPenultimatePayPeriodObject(mcolPays)
                mdblBFHolidayTakenTemp = lobjPay.CFHolsTaken

                mcolPayHolidays = New clsPayHolidays
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayHoliday", "pay", lobjPay.PKPay, mcolPayHolidays, "") = True Then
                    mobjPayHoliday = mcolPayHolidays.Item(1)
                    ' Credits brought forward are that pay's own brought-forward credits plus the
                    ' credits it used. For example, 4 plus 1.5 gives 5.5.
                    mdblBFHolidayCreditsTakenTemp = mobjPayHoliday.BFHolidayPayCreditsTaken + mobjPayHoliday.HolidayPayCreditsTaken
                    rdblBFHolidayTaken = mobjPayHoliday.BFHolidayTaken + mobjPayHoliday.HolidayTaken
                    mobjPayHoliday = Nothing
                End If
            End If
        End If

        rdblBFHolidayCreditsTaken = mdblBFHolidayCreditsTakenTemp
        ' Both ByRef results are written here. On success the caller receives the summed credits
        ' and that pay's CFHolsTaken, and if no pays load, both come back as 0.
        rdblBFHolidayTaken = mdblBFHolidayTakenTemp
        SetBFHoliday = True
        Exit Function
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction." & lstrFUNCTIONNAME
        Call DisplayErrorMessage(Err)

    End Function
End Class
