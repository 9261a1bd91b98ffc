' Runs the pay calculation over a range of pay periods for the employee open on frmMain. On load,
' the start period comes from frmMain's pay-at period, and the end-period list is stepped by the
' pay frequency chosen on frmMDI. Once a demo trial has ended, Calculate is disabled. Calculate
' repeats frmMain's calculation once per period before the chosen end, saving each period in QPay
' mode and carrying it forward, then recalculates the final period for display without saving it.
' The gobjGlobalData flags MultiPeriodInprogress, MultiPeriodCalc and MultiPeriodCalcCompleted are
' set around the run, and SetNICodeMessage gathers any NI code changes into one warning.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms


Friend Class frmMultiPeriod

	Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmMultiPeriod"

    ''' <summary>
    ''' Called from Load. It fills the period controls first, then runs the demo check. The trial
    ''' counts as ended when DemoEndDate is before today (compared as Julian day numbers) or is
    ''' still the zero date. In that case the date is reset to zero, the configuration is stored,
    ''' and Calculate is disabled so only Cancel is left.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel
        Dim datToday As Date
        datToday = Today

        DisplayFormIcon(Me)

        Call PopulateForm()

        If gobjGlobalData.DemoMode = True Then
            With gobjGlobalData.CurrentConfiguration
                If CDate2Julian(.DemoEndDate) < CDate2Julian(datToday) Or .DemoEndDate = #12:00:00 AM# Then
                    DisplayInformationMessage("Your trial period has now ended. " & vbNewLine & _
                                            vbNewLine & "In order to continue to use this software you " & vbNewLine & _
                                            "will need to purchase and enter a registration PIN.")

                    .DemoEndDate = #12:00:00 AM#
                    gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

                    DisplayInformationMessage("The demonstration mode trial has come to an end." & vbNewLine & vbNewLine & "Please register this product.")

                    Me.cmdCalculate.Enabled = False
                End If
            End With
        End If

        Exit Function
ErrLabel:
        ' If the error still carries the bare project name as its source, the method's qualified
        ' name replaces it before the error is re-raised. The caller then sees where it came from.
        ' Every method here except the event handlers uses this pattern.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Only the pay-period controls need filling, so this just forwards to PopulatePayPeriodCombo.
    ''' </summary>
    Private Sub PopulateForm()
        On Error GoTo ErrLabel

        PopulatePayPeriodCombo()
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Builds the end-period list from the frequency text on frmMDI. Each case sets a first period,
    ''' a year-end period and a step. intPeriodindex is assigned but not read afterwards.
    ''' </summary>
    Private Function PopulatePayPeriodCombo() As Boolean
        On Error GoTo ErrLabel

        Dim frmMain As NORSAVEL.frmMain

        Dim intYearEnd As Integer
        Dim intPeriod As Integer
        Dim intuncommitindex As Integer
        Dim intPeriodindex As Integer
        Dim intCount As Integer

        frmMain = CType(Application.OpenForms("frmMain"), NORSAVEL.frmMain)

        With frmMDI.cboPayFrequency
            Select Case UCase(.Text)
                Case "MONTHLY"
                    intPeriod = 1
                    intYearEnd = 12
                    intuncommitindex = 1
                    intPeriodindex = 3
                Case "WEEKLY"
                    intPeriod = 1
                    intYearEnd = 52
                    intuncommitindex = 1
                    intPeriodindex = 3
                Case "2-WEEKLY"
                    intPeriod = 2
                    intYearEnd = 52
                    intuncommitindex = 2
                    intPeriodindex = 6
                Case "4-WEEKLY"
                    intPeriod = 4
                    intYearEnd = 52
                    intuncommitindex = 4
                    intPeriodindex = 12
                Case "QUARTERLY"
                    intPeriod = 3
                    intYearEnd = 12
                    intuncommitindex = 3
                    intPeriodindex = 3
                Case "HALF-YEARLY"
                    intPeriod = 6
                    intYearEnd = 12
                    intuncommitindex = 6
                    intPeriodindex = 6
                Case "ANNUAL"
                    intPeriod = 12
                    intYearEnd = 12
                    intuncommitindex = 12
                    intPeriodindex = 12
            End Select

            With frmMain
                ' A non-blank pay-at period on frmMain replaces the first period, so the list
                ' starts at the current period. Text that CInt can't convert raises an error,
                ' which is re-raised to Initialise.
                If .txtPayAtWM.Text <> "" Then intPeriod = CInt(.txtPayAtWM.Text)
            End With

            Me.txtFromPayPeriod.Text = CStr(intPeriod)

            Me.cboToPayPeriod.Items.Clear()

            ' Example: 4-weekly with pay at period 8 gives 8, 12, 16 … 52, which is twelve items,
            ' and item index 0 is the current period.
            For intCount = intPeriod To intYearEnd Step intuncommitindex
                Me.cboToPayPeriod.Items.Add((CStr(intCount)))
            Next

            ' The start box shows frmMain's text as it stands. The end combo defaults to the same
            ' value, so the range is one period until the user picks a later one.
            txtFromPayPeriod.Text = frmMain.txtPayAtWM.Text

            ' The start period is shaded and disabled so only the end period can be chosen.
            txtFromPayPeriod.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
            txtFromPayPeriod.Enabled = False
            cboToPayPeriod.Text = frmMain.txtPayAtWM.Text
        End With

        frmMain = Nothing

        PopulatePayPeriodCombo = True
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.PopulatePayPeriodCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Drives the run and returns True on every normal exit, including a failed range check. The
    ''' pay-frequency-change exit leaves the result False, so the click handler closes the form.
    ''' </summary>
    Private Function Calculate() As Boolean
        On Error GoTo ErrLabel
        Dim frmMain As NORSAVEL.frmMain
        Dim frmMDI As NORSAVEL.frmMDI
        Dim blnNICodeChanged As Boolean = False
        Dim blnSaved As Boolean
        Dim blnSuccess As Boolean
        Dim blnRetiree As Boolean
        Dim blnInServiceDirector As Boolean
        Dim blnCalculate As Boolean
        Dim objEmployee As VELRERIX.clsEmployees
        Dim objLUNICode As VELRERIX.clsLUNICodes
        Dim NIRatesRecordSet As VELRERIX.clsPayNIs
        Dim lngTargetNetPay As Double
        Dim objItem As DataItem
        Dim intCounter As Integer
        Dim intResponse As Integer
        Dim objPayHoliday As VELRERIX.clsPayHoliday
        Dim strMsg As String = ""
        Dim strAuditDesc As String = ""
        Dim intPayWM As Integer
        Dim strNICode As String
        Dim intNewNICodeID As Integer
        Dim lngCalcTypeID As Long
        Dim strWarning As String
        Dim strRetireeMsg As String

        frmMain = CType(Application.OpenForms("frmMain"), NORSAVEL.frmMain)
        frmMDI = CType(Application.OpenForms("frmMDI"), NORSAVEL.frmMDI)

        objPayHoliday = New VELRERIX.clsPayHoliday

        ' These flags are cleared or set before anything else so that code reading gobjGlobalData
        ' during the run sees a multi-period calculation in progress.
        gobjGlobalData.MultiPeriodCalcCompleted = False
        gobjGlobalData.NMWFlag = False


        gobjGlobalData.MultiPeriodInprogress = True

        ' Copies the entry fields on frmMain into its Pay object so the first pass starts from
        ' what the user sees. An employee whose StartPayWM is later than this period is moved back
        ' to it.
        With frmMain
            .Pay.PayDate = CDate(.mecPayslipDate.Text)
            .Pay.PayWM = CLng(.txtPayAtWM.Text)
            .Pay.TaxWM = CLng(.txtTaxAtWM.Text)
            .Pay.NoWksPay = CLng(.txtPayWeeks.Text)
            If gobjGlobalData.CurrentEmployee.StartPayWM > CDbl(frmMain.txtPayAtWM.Text) Then
                gobjGlobalData.CurrentEmployee.StartPayWM = CLng(frmMain.txtPayAtWM.Text)
            End If
        End With

        ' The two period texts are compared as integers. On failure the form stays open and the
        ' loop is skipped, but the method still clears the flags below.
        If CInt(Me.cboToPayPeriod.Text) < CInt(txtFromPayPeriod.Text) Then
            DisplayValidationMessage("The End Pay period must be greater than or equal to the Start Pay Period.")
        Else

            gobjGlobalData.MultiPeriodCalc = True

            ' The bar runs from 0 to the selected index, with index 0 given a maximum of 1.
            ' Example: in the list 8, 12, 16, 20, choosing 20 is index 3, so passes 0 to 2 set the
            ' value 0 to 2.
            With Me.prgPayPeriodsProcessed
                .Minimum = 0
                If Me.cboToPayPeriod.SelectedIndex = 0 Then
                    .Maximum = 1
                Else
                    .Maximum = Me.cboToPayPeriod.SelectedIndex
                End If
                .Visible = True
                .Value = .Minimum
            End With

            ' intPayWM is set to the selected index only when start and end texts are equal, and
            ' in that case the main loop is skipped. Otherwise it stays 0 and the loop starts at
            ' index 0.
            For intCounter = 0 To (Me.cboToPayPeriod.SelectedIndex - 1)
                If Me.cboToPayPeriod.Text = Me.txtFromPayPeriod.Text Then
                    intPayWM = Me.cboToPayPeriod.SelectedIndex

                    Exit For
                End If
            Next

            ' Outside QPay mode, frmMain's PayNIs collection is reset to a single blank entry
            ' before the run.
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                frmMain.PayNIs.Clear()
                frmMain.PayNIs.Add("")
            End If

            intCounter = intPayWM

            If Me.txtFromPayPeriod.Text <> Me.cboToPayPeriod.Text Then
                blnNICodeChanged = False

                ' The counter only drives the progress bar and the last-pass check. Nothing in the
                ' loop body changes Pay.PayWM itself; frmMain.CarryForward is called at the end of
                ' each calculated pass.
                For intCounter = intPayWM To (Me.cboToPayPeriod.SelectedIndex - 1)
                    ' DoEvents lets the progress bar repaint, and it also lets other queued window
                    ' events run in the middle of a pass.
                    System.Windows.Forms.Application.DoEvents()

                    ' lngTargetNetPay holds the target across passes. It is written back to the
                    ' text box before ClearPayRecords and read again after. The line after the
                    ' controls are repopulated restores it once more for calc type 1.
                    If lngTargetNetPay > 0 Then
                        frmMain.txtTargetNetPay.Text = (CStr(lngTargetNetPay))
                    End If

                    frmMain.ClearPayRecords()

                    lngTargetNetPay = CDbl(frmMain.txtTargetNetPay.Text)

                    Me.prgPayPeriodsProcessed.Value = intCounter

                    With frmMain
                        ' A frequency change in the history ends the whole run at once with a
                        ' message. No further passes or final recalculation happen.
                        If PayFrequencyChangeinPayHistory(CInt(.Pay.PayWM), CInt(.Pay.FKEmployee)) Then
                            blnCalculate = False
                            DisplayValidationMessage("Pay frequency change in pay period " & .Pay.PayWM & vbNewLine & "Employee must be calculated manually.")
                            gobjGlobalData.MultiPeriodInprogress = False
                            Exit Function
                        End If
                    End With

                    Call CalculateAbsences()

                    ' Any long-term sickness end date other than the two empty-date values adds
                    ' SSP. The additions label is then rebuilt to two decimals, for example 100.00
                    ' plus SSP 50 gives 150.00.
                    If (gobjGlobalData.CurrentEmployee.LongTermSicknessenddate <> CDate("01/01/1800")) And (gobjGlobalData.CurrentEmployee.LongTermSicknessenddate <> CDate("#12:00:00 AM#")) Then
                        Call frmMain.AddLongTermSicknesss(True)
                        frmMain.lblAdditions.Text = FormatString(CStr(CDbl(frmMain.lblAdditions.Text) + frmMain.Pay.SSP), "################0.00")
                    End If

                    frmMain.PopulateCalculationControls()

                    objLUNICode = New VELRERIX.clsLUNICodes
                    ' Only the first letter of the NI code record for the selected combo item is
                    ' used in the age checks below.
                    objItem = CType(frmMain.cboNICCode.Items.Item(frmMain.cboNICCode.SelectedIndex), DataItem)

                    blnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUNICODE", objItem.ID, objLUNICode)

                    strNICode = LeftString(objLUNICode.Item(1).NICode, 1)

                    ' When ChangeAgeRelatedNICodes reports a change, SetNICodeMessage applies the
                    ' new code to the pay and the employee and adds a line to strMsg.
                    If ChangeAgeRelatedNICodes(strNICode, intNewNICodeID, gobjGlobalData.CurrentEmployee.DOB, qgNICodeAgeCheckOperation.qgOpenAndPay, strWarning, strMsg, frmMain.Pay.PayDate, gobjGlobalData.CurrentEmployee.Apprentice, gobjGlobalData.CurrentEmployee.ApprenticeshipEndDate) = True Then Call SetNICodeMessage(intNewNICodeID, strWarning, strNICode, blnNICodeChanged, frmMain, strMsg)

                    objItem = CType(frmMDI.cboCalcType.Items(frmMDI.cboCalcType.SelectedIndex), DataItem)
                    lngCalcTypeID = objItem.ID

                    If lngCalcTypeID = 1 Then
                        frmMain.txtTargetNetPay.Text = (CStr(lngTargetNetPay))
                    End If

                    ' The first holiday record, if any, is the object ReturnPayHolidayObject
                    ' fills. In QPay mode, a False result ends the run as completed and skips the
                    ' final recalculation.
                    If frmMain.PayHolidays.Count > 0 Then
                        objPayHoliday = frmMain.PayHolidays.Item(1)
                    End If

                    If gobjGlobalData.CurrentUser.QPayMode = True Then
                        If ReturnPayHolidayObject(gobjGlobalData.CurrentEmployee.PKEmployee, objPayHoliday, frmMain.qgPayPeriodEnum.qgPayPeriodFirst) = False Then
                            blnCalculate = False
                            gobjGlobalData.MultiPeriodCalcCompleted = True
                            Exit For
                        End If
                    End If


                    ' The retiree test runs only until a retiree is found. After that, blnRetiree
                    ' stays True and blnCalculate keeps the answer to the single prompt. Answering
                    ' No lets the remaining passes run without calculating, and then skips the
                    ' final section.
                    If blnRetiree = False Then
                        objLUNICode = New VELRERIX.clsLUNICodes
                        objItem = CType(frmMain.cboNICCode.Items.Item(frmMain.cboNICCode.SelectedIndex), DataItem)

                        blnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUNICODE", objItem.ID, objLUNICode)

                        strNICode = LeftString(objLUNICode.Item(1).NICode, 1)

                        ' A retiree is an employee past retirement age on the pay date whose NI
                        ' letter is not c, C, S or X; InStr returns 0 when the letter is absent
                        ' from that string.
                        blnRetiree = IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, frmMain.Pay.PayDate) And InStr(1, "cCSX", strNICode) = 0

                        If blnRetiree = True Then

                            strRetireeMsg = "Employee has reached retirement age." & vbNewLine & vbNewLine & "NI Code may need to be changed." & _
                                "Do you wish to continue?"

                            intResponse = MsgBox(strRetireeMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                            If intResponse = MsgBoxResult.Yes Then
                                blnCalculate = True
                            Else
                                blnCalculate = False
                            End If

                        Else
                            blnCalculate = True
                        End If
                    End If

                    If blnCalculate = True Then
                        ' The Pay object is copied into PaySaved before the calculation alters it.
                        Call frmMain.CopyPAYObject(frmMain.Pay, frmMain.PaySaved)
                        Call frmMain.PopulateAEOs()

                        If frmMain.Calculate() = True Then
                            ' Only QPay mode saves each intermediate period. A last pay status of
                            ' 3 forces key -1 before saving.
                            If gobjGlobalData.CurrentUser.QPayMode = True Then
                                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                                    frmMain.Pay.PKPay = -1
                                Else

                                End If

                                If frmMain.SavePay(qgPayStatus.qgPayStatusSaved, False) = True Then
                                    ' After a save, the carried-forward holiday credit fields
                                    ' become the brought-forward fields and the employee is
                                    ' stored, so the next period starts from them.
                                    gobjGlobalData.CurrentEmployee.BFHolidayCreditsAccrued = gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued
                                    gobjGlobalData.CurrentEmployee.BFHolidayCreditsTaken = gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken
                                    gobjGlobalData.CurrentEmployee.BFHolidayCreditsAdjustment = gobjGlobalData.CurrentEmployee.CFHolidayCreditsAdjustment

                                    blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                                    NIRatesRecordSet = New VELRERIX.clsPayNIs

                                    ' The save is confirmed by reading back the NI rows for the
                                    ' saved pay key. Finding at least one row counts as saved; no
                                    ' rows, or a failed select, counts as a failure.
                                    If gobjVELRERIX.TorteTecSelectPayNIsInDescOrder(CInt(frmMain.Pay.PKPay), NIRatesRecordSet) = True Then
                                        blnSuccess = True
                                        If NIRatesRecordSet.Count > 0 Then
                                            blnSaved = True
                                        Else
                                            blnSaved = False
                                        End If
                                    Else
                                        blnSaved = False
                                        blnSuccess = False
                                    End If

                                    If blnSaved = False Then
                                        ' Only the help-desk contact in the message differs
                                        ' between variant types 1, 2, 3 and any other value.
                                        If gobjGlobalData.CurrentVariant.VariantType = 2 Then
                                            MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 0117 4960001.", MsgBoxStyle.Critical, gobjGlobalData.ApplicationTitle)
                                        Else
                                            If gobjGlobalData.CurrentVariant.VariantType = 1 Then
                                                MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 0117 4960002.", MsgBoxStyle.Critical, gobjGlobalData.ApplicationTitle)
                                            Else
                                                If gobjGlobalData.CurrentVariant.VariantType = 3 Then
                                                    MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 0117 4960003.", MsgBoxStyle.Critical, gobjGlobalData.ApplicationTitle)
                                                Else
                                                    MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 0117 4960004.", MsgBoxStyle.Critical, gobjGlobalData.ApplicationTitle)
                                                End If
                                            End If
                                        End If

                                        blnCalculate = False
                                        gobjGlobalData.MultiPeriodCalcCompleted = True
                                        Exit For
                                    Else
                                        ' On the last pass the key is reset to -1 after a
                                        ' successful save, so the final-period handling below does
                                        ' not carry the saved record's key.
                                        If intCounter = Me.cboToPayPeriod.SelectedIndex - 1 Then
                                            frmMain.Pay.PKPay = -1
                                        End If
                                    End If
                                Else
                                    blnCalculate = False
                                    gobjGlobalData.MultiPeriodCalcCompleted = True
                                    Exit For
                                End If
                            End If

                            ' CarryForward runs after every successful calculation in both modes,
                            ' and only then, moving frmMain on for the next pass.
                            Call frmMain.CarryForward()
                        Else
                            blnCalculate = False
                            gobjGlobalData.MultiPeriodCalcCompleted = True
                            Exit For
                        End If
                    End If

                Next intCounter
            End If

            If lngTargetNetPay > 0 Then
                frmMain.txtTargetNetPay.Text = FormatString(CStr(lngTargetNetPay), "################0.00")
            End If

            ' Reached only if no pass stopped the run. The final period is loaded onto frmMain for
            ' the user to see, but it is not saved here.
            If blnCalculate = True Then
                gobjGlobalData.MultiPeriodCalc = False
                gobjGlobalData.MultiPeriodCalcCompleted = True

                objEmployee = New VELRERIX.clsEmployees

                ' The director flag comes from the stored employee record. The box on frmMain is
                ' ticked only when the chosen end is the last period in the list.
                If gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployee) = True Then blnInServiceDirector = objEmployee.Item(1).Director

                If blnInServiceDirector = True And Me.cboToPayPeriod.SelectedIndex = Me.cboToPayPeriod.Items.Count - 1 Then frmMain.chkDirector.Checked = True

                frmMain.ClearPayRecords()

                Call CalculateAbsences()
                If (gobjGlobalData.CurrentEmployee.LongTermSicknessenddate <> CDate("01/01/1800")) And (gobjGlobalData.CurrentEmployee.LongTermSicknessenddate <> CDate("#12:00:00 AM#")) Then
                    Call frmMain.AddLongTermSicknesss(True)
                    frmMain.lblAdditions.Text = FormatString(CStr(CDbl(frmMain.lblAdditions.Text) + frmMain.Pay.SSP), "################0.00")
                End If

                ' After a full loop, the For counter is one past its end, so it equals intPayWM
                ' only when the loop did not run. Example: start and end both index 0 leave the
                ' counter 0, and AssignPKPay reuses the stored pay key for that period; otherwise
                ' the key is -1.
                If intCounter = intPayWM Then
                    frmMain.Pay.PKPay = AssignPKPay()
                Else
                    frmMain.Pay.PKPay = -1
                End If

                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    ' In QPay mode, the first holiday record is refreshed for the final period;
                    ' the result is not checked here.
                    ReturnPayHolidayObject(gobjGlobalData.CurrentEmployee.PKEmployee, frmMain.PayHolidays.Item(1), frmMain.qgPayPeriodEnum.qgPayPeriodFirst)
                End If


                Call frmMain.CopyPAYObject(frmMain.Pay, frmMain.PaySaved)
                frmMain.PopulateCalculationControls()

                frmMain.fraResults.Visible = True


                ' This uses the NI letter last read in the loop to apply any age-related change to
                ' the final period.
                If ChangeAgeRelatedNICodes(strNICode, intNewNICodeID, gobjGlobalData.CurrentEmployee.DOB, qgNICodeAgeCheckOperation.qgOpenAndPay, strWarning, strMsg, frmMain.Pay.PayDate, gobjGlobalData.CurrentEmployee.Apprentice, gobjGlobalData.CurrentEmployee.ApprenticeshipEndDate) = True Then Call SetNICodeMessage(intNewNICodeID, strWarning, strNICode, blnNICodeChanged, frmMain, strMsg)

                ' The retiree prompt can still appear here if no pass flagged a retiree; a No
                ' answer skips the closing calculation.
                If blnRetiree = False Then
                    objLUNICode = New VELRERIX.clsLUNICodes
                    objItem = CType(frmMain.cboNICCode.Items.Item(frmMain.cboNICCode.SelectedIndex), DataItem)

                    blnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUNICODE", objItem.ID, objLUNICode)

                    strNICode = LeftString(objLUNICode.Item(1).NICode, 1)

                    blnRetiree = IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, frmMain.Pay.PayDate) And InStr(1, "cCSX", strNICode) = 0

                    If blnRetiree = True Then

                        strRetireeMsg = "Employee has reached retirement age." & vbNewLine & vbNewLine & "NI Code may need to be changed." & _
                            "Do you wish to continue?"

                        intResponse = MsgBox(strRetireeMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                        If intResponse = MsgBoxResult.Yes Then
                            blnCalculate = True
                        Else
                            blnCalculate = False
                        End If
                    Else
                        blnCalculate = True
                    End If

                End If

                ' The result of this calculation is not checked. Populated and Dirty are set
                ' afterwards so frmMain treats the figures as loaded and unedited.
                If blnCalculate = True Then frmMain.Calculate()


                Me.prgPayPeriodsProcessed.Visible = False
                Me.prgPayPeriodsProcessed.Value = (Me.prgPayPeriodsProcessed.Minimum)

                frmMain.Populated = True
                frmMain.Dirty = False

                ' All NI code changes gathered during the run are shown together in one warning.
                If blnNICodeChanged = True Then Call DisplayWarningMessage(strMsg)
            End If

            ' The form closes after any run that passed the range check.
            Me.Close()
        End If

        gobjGlobalData.NMWFlag = False

        Calculate = True

        ' This flag is cleared here and on the pay frequency change exit above.
        gobjGlobalData.MultiPeriodInprogress = False

        frmMain = Nothing
        frmMDI = Nothing

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.Calculate"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Applies the new NI code ID to the pay, frmMain's refund code and the employee, and stores
    ''' the employee; that update's result is ignored. It appends "from X to Y in pay period N" to
    ''' rstrMsg, with a line break if text is already there. It writes the same text as an audit
    ''' record, sets the changed flag and returns the audit insert result.
    ''' </summary>
    Private Function SetNICodeMessage(ByVal vlngFKLUNICodeNew As Integer, ByVal vstrNICodeNew As String, ByVal vstrNICode As String, ByRef rblnNICodeChanged As Boolean, ByRef objfrmMain As frmMain, ByRef rstrMsg As String) As Boolean
        On Error GoTo ErrLabel
        Dim strAuditDesc As String
        Dim blnSuccess As Boolean

        objfrmMain.Pay.FKLUNICode = vlngFKLUNICodeNew
        objfrmMain.cboNICCode.Text = vstrNICodeNew
        objfrmMain.NIRefundCode = vlngFKLUNICodeNew
        gobjGlobalData.CurrentEmployee.FKLUNICode = vlngFKLUNICodeNew

        If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) = True Then
        End If

        If rstrMsg.Length > 0 Then rstrMsg = rstrMsg & vbNewLine

        strAuditDesc = "NI code letter has changed from " & vstrNICode & " to " & vstrNICodeNew & " in pay period " & objfrmMain.Pay.PayWM
        rstrMsg = rstrMsg & strAuditDesc

        blnSuccess = (InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, strAuditDesc, "", "", gobjGlobalData.CurrentUser.UserName, False))
        rblnNICodeChanged = True

        SetNICodeMessage = blnSuccess

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.SetNICodeMessage"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns the key of the first stored pay whose period matches the start box, or -1 when there
    ''' is none or the select fails. No return type is declared, so the Integer comes back as
    ''' Object.
    ''' </summary>
    Private Function AssignPKPay()
        On Error GoTo ErrLabel
        Dim objPays As VELRERIX.clsPays
        Dim objPay As VELRERIX.clsPay
        Dim lngPKPay As Integer = -1

        objPays = New VELRERIX.clsPays

        If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPays) Then
            For Each objPay In objPays.CollectionObj
                If objPay.PayWM = CInt(Me.txtFromPayPeriod.Text) Then
                    lngPKPay = CInt(objPay.PKPay)
                    Exit For
                End If
            Next
        End If

        objPays = Nothing

        Return lngPKPay

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.AssignPKPay"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' F1 on the form opens help for it.
    ''' </summary>
    Private Sub frmMultiPeriod_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.F1 : ShowHelp(Me)
        End Select
    End Sub
    ''' <summary>
    ''' Load is the top of this call chain, so errors are displayed here instead of being re-raised.
    ''' </summary>
    Private Sub frmMultiPeriod_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.Form_Load"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' The button is disabled first so a click processed by DoEvents during the loop can't start a
    ''' second run. A False result, from the frequency-change exit, closes the form.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        On Error GoTo ErrLabel

        cmdCalculate.Enabled = False

        If Calculate() = False Then
            Me.Close()
        End If

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.cmdCalculate_Click"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True if any pay history entry starting on or after the start of the given period has
    ''' a pay frequency other than the employee's current one. The history is loaded for the current
    ''' employee, while the passed key is used only to work out the period dates. An empty history
    ''' or a failed select gives False.
    ''' </summary>
    Private Function PayFrequencyChangeinPayHistory(ByVal vlngTaxWM As Integer, ByVal vlngPKEmployee As Integer) As Boolean
        Dim objPayHistorys As New VELRERIX.clsPayHistorys
        Dim objPayHistory As VELRERIX.clsPayHistory
        Dim datStartDate As Date
        Dim datTaxPeriodStartDate As Date
        Dim datTaxPeriodEndDate As Date
        Dim lngPayHistoryCount As Integer

        On Error GoTo ErrLabel

        PayFrequencyChangeinPayHistory = False

        objPayHistorys = New VELRERIX.clsPayHistorys

        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(objPayHistorys, gobjGlobalData.CurrentEmployee.PKEmployee) = True Then
            Call ReturnPayPeriodStartAndEnd(vlngTaxWM, vlngPKEmployee, datTaxPeriodStartDate, datTaxPeriodEndDate, 0, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod)
            For lngPayHistoryCount = 1 To objPayHistorys.Count
                objPayHistory = objPayHistorys.Item(lngPayHistoryCount)
                If objPayHistory.StartDate >= datTaxPeriodStartDate Then
                    ' The first matching entry's start date becomes the lower bound for later
                    ' entries; a default Date equals the midnight value used in this check, so it
                    ' marks the bound as unset.
                    If datStartDate = CDate("00:00:00") Then datStartDate = objPayHistory.StartDate

                    If objPayHistory.StartDate >= datStartDate Then
                        If gobjGlobalData.CurrentEmployee.FKLUPayFrequency <> objPayHistory.FKPayFrequency Then
                            PayFrequencyChangeinPayHistory = True
                        End If
                    End If
                End If
                objPayHistory = Nothing
            Next lngPayHistoryCount
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMultiPeriod.PayFrequencyChangeinPayHistory"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Class
