' Event handlers on frmMain for the P45 figures, the pay-period week/month, the pay-weeks and
' search boxes, and the Calculate, Change and Multi Period buttons. Numeric boxes filter key
' presses through ValidDigit, mark the form Dirty on change, and on Validating either format to
' two decimals or defer to ValidateControl. Changing the period in txtPayAtWM recomputes statutory
' payments and the additions total, and may delete a saved Pay record or reload from pay history.
' cmdCalculate_Click checks periods, copies entered values into the pay object, validates every
' control, backs up mObjPay into mObjPaySaved, then calls Calculate and adjusts MDI menus.
' Populated and Dirty are shared flags: Calculate clears Populated while it reformats the active
' box, so that edit is not counted as a user change by the handlers that test Populated.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports NORSAVEL.modValidation
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain
Imports System.IO


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows, relabels or hides chkP45CheckUsePreBudgetTaxRates from the P45 tax week/month and the
    ''' tax year. The year is the first four characters of TaxYear, so "2008/09" gives 2008. Only
    ''' the monthly frequency reaches the year test; the weekly case is empty and leaves the
    ''' checkbox as it is. Errors are raised back to the caller rather than shown here.
    ''' </summary>
    Public Sub txtP45CheckTaxWMLeave()

        'this checks if the user is wanting to include any pre budget tax amount in the calculation

        On Error GoTo lngErrorHandler

        'need form object for checks
        Dim objFormCollection As FormCollection = Application.OpenForms
        Dim objMDI As frmMDI

        objMDI = objFormCollection.Item("frmMDI")

        Dim lngP45TaxWeek As Integer
        Dim lngCurrentTaxYear As Integer
        Dim ctlPreBudget As System.Windows.Forms.CheckBox
        Dim pntPreBudget As New System.Drawing.Point

        ' A blank box leaves the checkbox untouched; non-numeric text makes CInt fail and sends
        ' control to the error handler.
        If Trim(Me.txtP45CheckTaxWM.Text) <> "" Then
            lngP45TaxWeek = CInt(Me.txtP45CheckTaxWM.Text)
            lngCurrentTaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))

            'set check box sizes for some years
            Select Case True

                Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly

                    Select Case True

                        ' For 2008, period 6 shows "6th Sept", period 2 shows "Pre 18th May", and
                        ' any other period unchecks and hides the box; for example month 4 hides
                        ' it.
                        Case lngCurrentTaxYear = 2008

                            ctlPreBudget = Me.chkP45CheckUsePreBudgetTaxRates

                            If lngP45TaxWeek = 6 Then
                                ctlPreBudget.Text = "6th Sept"

                                ' The check state is reset only when the box goes from hidden to
                                ' shown, so a tick the user already made survives leaving the
                                ' field a second time.
                                If ctlPreBudget.Visible = False Then
                                    ctlPreBudget.CheckState = System.Windows.Forms.CheckState.Unchecked
                                    ctlPreBudget.Visible = True
                                    ctlPreBudget.TabStop = True
                                End If

                                ' Outside QPayMode the box is moved to X = 66 and widened to 100,
                                ' keeping its Y position; Point is a structure, so it is read,
                                ' changed and assigned back.
                                If gobjGlobalData.CurrentEmployee.QPayMode = False Then
                                    pntPreBudget = ctlPreBudget.Location
                                    pntPreBudget.X = 66
                                    ctlPreBudget.Location = pntPreBudget
                                    ctlPreBudget.Width = 100
                                End If

                                ' Focus moves to the checkbox so the user can answer the
                                ' pre-budget choice straight away.
                                ctlPreBudget.Focus()
                            Else

                                If lngP45TaxWeek = 2 Then
                                    ctlPreBudget.Text = "Pre 18th May"

                                    If ctlPreBudget.Visible = False Then
                                        ctlPreBudget.CheckState = System.Windows.Forms.CheckState.Unchecked
                                        ctlPreBudget.Visible = True
                                        ctlPreBudget.TabStop = True
                                    End If

                                    If gobjGlobalData.CurrentEmployee.QPayMode = False Then
                                        pntPreBudget = ctlPreBudget.Location
                                        pntPreBudget.X = 66
                                        ctlPreBudget.Location = pntPreBudget
                                        ctlPreBudget.Width = 100
                                    End If

                                    ctlPreBudget.Focus()

                                Else

                                    ctlPreBudget.CheckState = System.Windows.Forms.CheckState.Unchecked
                                    ctlPreBudget.Visible = False
                                End If
                            End If
                            ctlPreBudget = Nothing

                        ' From 2009 onward the box is always unchecked and hidden, whatever period
                        ' was entered.
                        Case lngCurrentTaxYear >= 2009

                            Me.chkP45CheckUsePreBudgetTaxRates.CheckState = System.Windows.Forms.CheckState.Unchecked
                            Me.chkP45CheckUsePreBudgetTaxRates.Visible = False

                        ' Years before 2008 offer only the period 2 choice; every other period
                        ' hides and unchecks the box.
                        Case Else

                            ctlPreBudget = Me.chkP45CheckUsePreBudgetTaxRates

                            If lngP45TaxWeek = 2 Then
                                ctlPreBudget.Text = "Pre 18th May"

                                If ctlPreBudget.Visible = False Then
                                    ctlPreBudget.CheckState = System.Windows.Forms.CheckState.Unchecked
                                    ctlPreBudget.Visible = True
                                    ctlPreBudget.TabStop = True
                                End If

                                If gobjGlobalData.CurrentEmployee.QPayMode = False Then
                                    pntPreBudget = ctlPreBudget.Location
                                    pntPreBudget.X = 66
                                    ctlPreBudget.Location = pntPreBudget
                                    ctlPreBudget.Width = 100
                                End If

                                ctlPreBudget.Focus()
                            Else
                                ctlPreBudget.CheckState = System.Windows.Forms.CheckState.Unchecked
                                ctlPreBudget.Visible = False
                            End If
                            ctlPreBudget = Nothing
                    End Select

            End Select
        End If


        Exit Sub

' The source is relabelled only when it is the project's own name, compared upper-case, and the
' same error is then raised again so the caller sees it with this routine named.
lngErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtP45CheckTaxWMLeave"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub
    ''' <summary>
    ''' Setting Cancel keeps focus in the box while ValidateControl rejects its contents; otherwise
    ''' the incoming Cancel value is passed back unchanged.
    ''' </summary>
    Private Sub txtP45CheckTaxWM_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45CheckTaxWM.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Me.ValidateControl("txtP45CheckTaxWM") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' Dirty is set only once the form is Populated, so text written while the form is filled or
    ''' reformatted does not count as a user edit.
    ''' </summary>
    Private Sub txtP45TaxableGross_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtP45TaxableGross.TextChanged

        If Me.Populated() = True Then

            Me.Dirty() = True

            ' Outside QPayMode, ClearArithmeticText is applied to the box on every change.
            If gobjGlobalData.CurrentEmployee.QPayMode = False Then
                ClearArithmeticText(Me.txtP45TaxableGross)
            End If
        End If

    End Sub
    Private Sub txtP45TaxableGross_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtP45TaxableGross.Enter
        SelectText(Me.txtP45TaxableGross, 0)
    End Sub
    ''' <summary>
    ''' Outside QPayMode, ArithmeticCalcSetup sees the key first and the key goes through ValidDigit
    ''' only when it returns False; in QPayMode ValidDigit always runs. A result of 0 becomes Chr(0)
    ''' with Handled set, so the key is dropped.
    ''' </summary>
    Private Sub txtP45TaxableGross_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45TaxableGross.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strTooltipText As String = ""
        Dim blnIsClear As Boolean

        If gobjGlobalData.CurrentEmployee.QPayMode = False Then
            blnIsClear = ArithmeticCalcSetup(Me.txtP45TaxableGross, KeyAscii, strTooltipText)
            If blnIsClear = False Then
                KeyAscii = ValidDigit(KeyAscii, False, True)
            End If
        Else
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If

        ' The tooltip is set on every key press, so an empty string from ArithmeticCalcSetup, or
        ' the QPayMode path, clears any earlier tooltip.
        ToolTip1.SetToolTip(Me.txtP45TaxableGross, strTooltipText)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Outside QPayMode, ArithmeticCalculation runs on the text and its tooltip text is shown; the
    ''' box is then formatted to two decimals in every mode. blnCancel is only the incoming value,
    ''' so this handler never holds focus.
    ''' </summary>
    Private Sub txtP45TaxableGross_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45TaxableGross.Validating
        Dim blnIsClear As Boolean
        Dim blnCancel As Boolean = eventArgs.Cancel
        Dim strTooltipText As String = ""

        If gobjGlobalData.CurrentEmployee.QPayMode = False Then
            blnIsClear = ArithmeticCalculation(Me.txtP45TaxableGross, strTooltipText)
            ToolTip1.SetToolTip(Me.txtP45TaxableGross, strTooltipText)
        End If

        FormatNumber_Renamed(Me.txtP45TaxableGross, 2)

        eventArgs.Cancel = blnCancel
    End Sub
    ''' <summary>
    ''' Unlike txtP45TaxableGross, this sets Dirty on every change, including ones made while the
    ''' form is being filled.
    ''' </summary>
    Private Sub txtP45TaxPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45TaxPaid.TextChanged
        Me.Dirty() = True
    End Sub
    Private Sub txtP45TaxPaid_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtP45TaxPaid.Enter
        SelectText(Me.txtP45TaxPaid, 0)
    End Sub
    Private Sub txtP45TaxPaid_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45TaxPaid.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The tax paid box is formatted to two decimals; Cancel is passed back unchanged, so this
    ''' handler never holds focus.
    ''' </summary>
    Private Sub txtP45TaxPaid_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45TaxPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        FormatNumber_Renamed(Me.txtP45TaxPaid, 2)


        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtPayAtWM_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPayAtWM.TextChanged
        Me.Dirty() = True
    End Sub
    Private Sub txtPayAtWM_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPayAtWM.Enter
        SelectText(Me.txtPayAtWM, 0)

    End Sub
    ''' <summary>
    ''' The third ValidDigit argument is False here, where the P45 amount boxes pass True; a
    ''' returned 0 suppresses the key.
    ''' </summary>
    Private Sub txtPayAtWM_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayAtWM.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub mecPayslipDate_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mecPayslipDate.Enter

        SelectMaskedEditText(Me.mecPayslipDate, 0)

    End Sub
    ''' <summary>
    ''' Runs only after ValidateControl accepts the box. With a saved Pay record and no restart in
    ''' progress, a changed period asks whether to delete the saved record; for an unsaved pay a
    ''' changed period reloads from pay history and, where needed, the gross-to-net figures. Both
    ''' paths take PayDate from mecPayslipDate and recompute statutory payments before showing the
    ''' additions total.
    ''' </summary>
    Private Sub txtPayAtWM_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayAtWM.Validating
        Dim rtn As Boolean
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo Err_Handler

        Dim dblHolder As Double

        'need form object for checks
        Dim objFormCollection As FormCollection = Application.OpenForms
        Dim objMDI As frmMDI

        Dim strPayPeriod As String
        Dim lngMsg As Integer
        Dim strTitle As String
        Dim strMsg As String

        objMDI = objFormCollection.Item("frmMDI")


        If Me.ValidateControl("txtPayAtWM") = False Then
            Cancel = True
        Else

            Select Case frmMDI.cboPayFrequency.Text

                Case "Weekly", "2-weekly", "4-weekly"
                    strPayPeriod = "Week"
                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                    strPayPeriod = "Month"
            End Select

            ' PKPay of -1 marks an unsaved pay. In load mode the handler leaves through Exit Sub,
            ' which skips EventExitSub, so eventArgs.Cancel keeps its incoming value.
            If mObjPay.PKPay <> -1 And mblnRestartExistingPayPeriod = False Then

                If CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad Then
                    Exit Sub
                Else

                    If Me.txtPayAtWM.Text <> mObjPay.PayWM Then
                        strTitle = gobjGlobalData.CurrentVariant.ApplicationTitle
                        objFormCollection = Application.OpenForms
                        objMDI = objFormCollection.Item("frmMDI")
                        strMsg = "This employee has already been saved at Tax Week " & mObjPay.TaxWM & Chr(13) & Chr(10) & "Do you want to delete the information for that pay period ?" + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "If the employee has already been paid for that pay period and" + Chr(13) + Chr(10) + "you wish to retain that payment information, select NO, then Close the" & Chr(13) & Chr(10) & "pay period for this employee and Open & Pay to start the next pay period." + Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Select YES if the information at the original pay period was saved in error." + Chr(13) + Chr(10) & "That information will then be deleted and subsequently saved at the new pay period" + Chr(13) + Chr(10) & "you have selected."

                        lngMsg = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, strTitle)

                        ' Yes deletes the saved Pay entity through gobjVELRERIX and sets PKPay to
                        ' -1, so later code treats the pay as unsaved; rtn is not checked.
                        If lngMsg = MsgBoxResult.Yes Then
                            rtn = gobjVELRERIX.TorteTecDeleteEntity("Pay", mObjPay)
                            mObjPay.PKPay = -1
                        Else
                            ' No puts the saved period back: "Weekly", "2-weekly" and "4-weekly"
                            ' all contain WEEKLY and restore both PayWM and TaxWM, while other
                            ' frequencies put TaxWM into txtPayAtWM. The payslip date is restored
                            ' as well.
                            If InStr(1, UCase(frmMDI.cboPayFrequency.Text), "WEEKLY") > 0 Then
                                Me.txtPayAtWM.Text = mObjPay.PayWM
                                Me.txtTaxAtWM.Text = mObjPay.TaxWM
                            Else
                                Me.txtPayAtWM.Text = mObjPay.TaxWM
                            End If
                            Me.mecPayslipDate.Text = FormatString(mObjPay.PayDate, DateFormat)
                        End If

                        ' PayDate is read from the payslip box after either answer, so it holds
                        ' the restored date on No and the date on screen on Yes.
                        mObjPay.PayDate = Me.mecPayslipDate.Text

                        ' SetStatutoryPayments runs before AdjustForStatPayments, and both before
                        ' the total, because the label adds the statutory fields they set.
                        Call SetStatutoryPayments()
                        Call AdjustForStatPayments()

                        'display totals on screen
                        dblHolder = Math.Round(CalculateAdditionTotals(mcolPayAdditions), 2)
                        ' Tax years before 2011 outside QPayMode add SSP, SMP, SPP and SAP;
                        ' otherwise OSPP is first copied from SPP and SharedPL is also added.
                        ' Example: additions 100, SSP 20, SPP 10, SharedPL 5 and the rest 0 give
                        ' 130.00 before 2011 and 135.00 from 2011.
                        If gobjGlobalData.CurrentEmployee.QPayMode = False And CDbl(LeftString(objMDI.cboTaxYear.Text, 4)) < 2011 Then

                            Me.lblAdditions.Text = FormatString(dblHolder + mObjPay.SSP + mObjPay.SMP + mObjPay.SPP + mObjPay.SAP, mstr_CURRENCY_FORMAT)
                        Else
                            mObjPay.OSPP = mObjPay.SPP
                            Me.lblAdditions.Text = FormatString(dblHolder + mObjPay.SSP + mObjPay.SMP + mObjPay.OSPP + mObjPay.SharedPL + mObjPay.SAP, mstr_CURRENCY_FORMAT)
                        End If

                    End If

                End If
            Else
                ' For an unsaved pay only a changed period triggers the recalculation; the steps
                ' match the saved path, then pay history for that period and employee is loaded.
                If Me.txtPayAtWM.Text <> mObjPay.PayWM Then

                    Me.mObjPay.PayDate = Me.mecPayslipDate.Text

                    Call SetStatutoryPayments()
                    Call AdjustForStatPayments()


                    'display totals on screen
                    dblHolder = Math.Round(CalculateAdditionTotals(mcolPayAdditions), 2)
                    If gobjGlobalData.CurrentEmployee.QPayMode = False And CDbl(LeftString(objMDI.cboTaxYear.Text, 4)) < 2011 Then
                        Me.lblAdditions.Text = FormatString(dblHolder + mObjPay.SSP + mObjPay.SMP + mObjPay.SPP + mObjPay.SAP, mstr_CURRENCY_FORMAT)
                    Else
                        mObjPay.OSPP = mObjPay.SPP
                        Me.lblAdditions.Text = FormatString(dblHolder + mObjPay.SSP + mObjPay.SMP + mObjPay.OSPP + mObjPay.SharedPL + mObjPay.SAP, mstr_CURRENCY_FORMAT)
                    End If

                    ' CInt fails on non-numeric text, which sends control to the error handler.
                    PopulateFromPayHistory(CInt(Me.txtPayAtWM.Text), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), False)

                    ' PopulateGrossToNet runs only when the current user is not in QPayMode and
                    ' the calculation type is not Net to Gross; the Net to Gross exit also skips
                    ' EventExitSub.
                    If UCase(frmMDI.cboCalcType.Text) = "NET TO GROSS" And gobjGlobalData.CurrentUser.QPayMode = False Then
                        'no need to populate if in net to gross mode
                        Exit Sub
                    Else

                        If gobjGlobalData.CurrentUser.QPayMode = True Then
                            'don't need
                        Else
                            PopulateGrossToNet()
                        End If
                    End If
                End If
            End If
        End If
        GoTo EventExitSub


' Errors are shown, not raised, and control falls into EventExitSub so the Cancel value reached so
' far is still applied.
Err_Handler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtPayAtWM_Validate"
            End If
            Call DisplayErrorMessage(Err)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtPayWeeks_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPayWeeks.TextChanged
        Me.Dirty() = True
    End Sub
    Private Sub txtPayWeeks_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPayWeeks.Enter
        SelectText(Me.txtPayWeeks, 0)
    End Sub
    ''' <summary>
    ''' Same key filtering as txtPayAtWM; a returned 0 suppresses the key.
    ''' </summary>
    Private Sub txtPayWeeks_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayWeeks.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtPayWeeks_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayWeeks.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Me.ValidateControl("txtPayWeeks") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtSearchString_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtSearchString.Enter
        SelectText(Me.txtSearchString, 0)
    End Sub
    ''' <summary>
    ''' Runs in order: the pay/tax week check, arithmetic in the basic pay box, copying entered
    ''' values, a period check against today in QPayMode, validation of all controls, backup of
    ''' mObjPay, Calculate, then menu and toolbar states.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        Dim dtePayDate As Date
        Dim lngReturnedPayWM As Integer
        Dim blnDifferentPeriod As Boolean
        Dim strTooltipText As String = ""

        On Error GoTo ErrHandler

        Dim lngNext As Integer
        Dim strAPIMsg As String
        Dim strDLLName As String
        Dim blnCurrentUseSystemDate As Boolean
        Dim blnSystemDateForced As Boolean

        ' Today is the date passed to GetPayWMFromPayslipDate in QPayMode.
        dtePayDate = Today
        ' Selecting the button moves focus off the box being edited, which in WinForms raises that
        ' box's Validating event before values are read.
        cmdCalculate.Select()
        lngNext = 0
        gobjGlobalData.NMWFlag = False

        'main checks on the validity of the data from an operational standpoint
        If UCase(frmMDI.cboPayFrequency.Text) <> "MONTHLY" _
        And UCase(frmMDI.cboPayFrequency.Text) <> "QUARTERLY" _
        And UCase(frmMDI.cboPayFrequency.Text) <> "HALF-YEARLY" _
        And UCase(frmMDI.cboPayFrequency.Text) <> "ANNUAL" Then
            ' Only for week-based frequencies does a pay week above the tax week stop here; pay
            ' week 5 with tax week 4 shows the message, while 4 and 4 passes. Empty or non-numeric
            ' boxes make CInt fail and go to ErrHandler.
            If CInt(Me.txtPayAtWM.Text) > CInt(Me.txtTaxAtWM.Text) Then
                Call DisplayInformationMessage("The Tax week must be greater than or equal to the pay week")
                Exit Sub
            End If
        End If

        'Perform arithmetic on Textbox Text if Required
        CheckForArithmeticCalc(Me.txtBasicPay, strTooltipText)
        ToolTip1.SetToolTip(Me.txtBasicPay, strTooltipText)


        ' Entered values are copied into the pay properties after the basic pay arithmetic has
        ' settled its text.
        Call SetUserEnteredPayProperties()

        If gobjGlobalData.CurrentUser.QPayMode = False Then
            ' Outside QPayMode an empty mcolPayNIs gets one blank entry, so the collection is
            ' never empty when the calculation runs.
            If mcolPayNIs.Count = 0 Then
                mcolPayNIs.Add("")
            End If
        End If

        If gobjGlobalData.CurrentUser.QPayMode Then

            'get current date
            ' The user's date setting is saved here, so it can be put back after the period
            ' lookup, which runs with the system date forced on.
            blnCurrentUseSystemDate = gobjGlobalData.CurrentConfiguration.UseSystemDate
            gobjGlobalData.CurrentConfiguration.UseSystemDate = True
            blnSystemDateForced = True

            ' The period for today is looked up for the current pay frequency; a False return
            ' skips the comparison entirely.
            If GetPayWMFromPayslipDate(dtePayDate, gobjGlobalData.PayFrequency(), lngReturnedPayWM) = True Then

                Select Case gobjGlobalData.PayFrequency

                    Case qgPayFrequencyEnum.qgPayFrequencyDaily

                    ' Weekly counts as a different period when the returned week is more than one
                    ' past the entered pay week: entered 10 and returned 12 is different, 11 is
                    ' not. Daily has no check.
                    Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                        'check if a different tax period has been returned
                        If lngReturnedPayWM > (CInt(Me.txtPayAtWM.Text) + 1) Then
                            blnDifferentPeriod = True
                        End If

                    ' Monthly and longer frequencies allow up to three: entered 4 and returned 8
                    ' is different, 7 is not.
                    Case qgPayFrequencyEnum.qgPayFrequencyMonthly, qgPayFrequencyEnum.qgPayFrequencyQuarterly, qgPayFrequencyEnum.qgPayFrequencyHalfYearly, qgPayFrequencyEnum.qgPayFrequencyAnnual
                        'check if a different tax period has been returned
                        If lngReturnedPayWM > (CInt(Me.txtPayAtWM.Text) + 3) Then
                            blnDifferentPeriod = True
                        End If

                    ' Two- and four-weekly flag any returned period above the entered one.
                    Case qgPayFrequencyEnum.qgPayFrequencyTwoWeekly, qgPayFrequencyEnum.qgPayFrequencyFourWeekly
                        'check if a different tax period has been returned
                        If lngReturnedPayWM > CInt(Me.txtPayAtWM.Text) Then
                            blnDifferentPeriod = True
                        End If
                End Select

                If blnDifferentPeriod Then

                    'Where the pay periods defined for the client are known to be incorrect this message is not needed,
                    'as the payslips are stamped with the correct dates for the correct period
                    If gobjGlobalData.SuppressPayPeriodWarning Then
                        'do nothing
                    Else
                        'TFS 17605 & 17592 - Add a check that UAV is not being run to prevent it prompting during the set up process (when clicking Calculate to finish off the setup).
                        If Not Directory.Exists("C:\TALMEVIK Developer") Then
                        End If

                    End If

                End If

            End If

            'restore user date setting
            gobjGlobalData.CurrentConfiguration.UseSystemDate = blnCurrentUseSystemDate
            ' Clearing the flag after the restore stops ErrHandler from restoring the setting a
            ' second time for later errors.
            blnSystemDateForced = False

        End If


        'validate all controls
        If Me.ValidateControl("") = True Then

            ' Populated is False while the active box is reformatted, so
            ' txtP45TaxableGross_TextChanged does not set Dirty; Dirty is cleared afterwards in
            ' any case.
            Me.Populated() = False
            'format the active text box before calculating
            If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
                ' The active text box, other than txtTaxCode, is set to "0.00" when empty and
                ' otherwise formatted to two decimals.
                If Me.ActiveControl.Name <> "txtTaxCode" Then
                    If Me.ActiveControl.Text = "" Then
                        Me.ActiveControl.Text = "0.00"
                    Else

                        If InStr(1, "txtPayAtWM|txtTaxAtWM|txtPayWeeks", Me.ActiveControl.Name) > 0 Then
                            FormatNumber_Renamed(Me.ActiveControl, 2)
                        Else
                            FormatNumber_Renamed(Me.ActiveControl, 2)
                        End If

                    End If
                End If
            End If

            'make control variants visible
            Call EnableCalculateControls(True)

            Me.Populated = True
            Me.Dirty = False

            'copy current employee object to backup object
            Dim blnReturn As Boolean
            ' mObjPaySaved receives a copy of mObjPay before Calculate changes it; the return
            ' value is not used.
            blnReturn = CopyPAYObject(mObjPay, mObjPaySaved)

            Calculate()

        End If

        ' Menus are refreshed whether or not validation passed.
        frmMDI.EnableMenu()


        ' For Bureau or Specialist setups the bureau menu is disabled and related company menu
        ' items hidden, only while mnuBureau is still enabled.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            If frmMDI.mnuBureau.Enabled Then

                frmMDI.mnuBureau.Enabled = False
                frmMDI._mnuCompany_21.Visible = False
                frmMDI.mnuBureauSetup.Visible = False
                frmMDI._mnuCompany_23.Visible = False
                frmMDI.mnuCompany(24).Visible = False

            End If
        End If


        ' In QPayMode employee print, employee reports and cmdPayAfterLeave are disabled;
        ' otherwise the payslip and section toolbar buttons are.
        If gobjGlobalData.CurrentUser.QPayMode Then
            'disable
            frmMDI.mnuPopupEmployeePrint.Enabled = False
            frmMDI.mnuReportsEmployee.Enabled = False
            cmdPayAfterLeave.Enabled = False


        Else
            frmMDI.tbrMain_Payslips.Enabled = False
            frmMDI.tbrMain_Section.Enabled = False

        End If


        Exit Sub

ErrHandler:
        ' Error 429 means the COM component could not be created. The handler re-registers the DLL
        ' and Resume retries the failing statement; lngNext counts attempts, and after more than 5
        ' the error is shown and End closes the application. On Vista/Server 2008 the error is
        ' shown without re-registering.
        Select Case Err.Number
            'PAYE1718 DLL missing or not registered, so register it again
            Case 429
                'need to do this bit for vista but not win7 as does not handle pathing so well.

                Dim osversion As String
                osversion = GetOSVersion()
                If osversion <> "Windows Vista/Server 2008" Then
                    strAPIMsg = "c:\TALMEVIK DLLs\"
                    ' Dir on a folder path returns the first file name found there, or an empty
                    ' string when there is none, in which case the application folder is used for
                    ' the DLL.
                    strDLLName = Dir(strAPIMsg)

                    If strDLLName = "" Then
                        strAPIMsg = My.Application.Info.DirectoryPath & "\"
                    End If

                    lngNext = lngNext + 1

                    If lngNext > 5 Then
                        If UCase$(Err.Source) = "NORSAVEL" Then
                            Err.Source = "frmMain.cmdCalculate_Click"
                        End If
                        Call DisplayErrorMessage(Err)
                        End
                    Else
                        ' regsvr32 first unregisters and then registers the DLL silently, each
                        ' Shell call waiting for its process to end before the next step.
                        Call Shell(GetSystemDir() & "\regsvr32.exe /u /s """ & strAPIMsg & "PAYE1718.DLL""", AppWinStyle.MinimizedFocus, True)
                        Call Shell(GetSystemDir() & "\regsvr32.exe /s """ & strAPIMsg & "PAYE1718.DLL""", AppWinStyle.MinimizedFocus, True)
                        Resume
                    End If


                Else
                    If UCase$(Err.Source) = "NORSAVEL" Then
                        Err.Source = "frmMain.cmdCalculate_Click"
                    End If
                    ' On that OS version the error is only shown, and execution leaves the handler
                    ' without a retry.
                    Call DisplayErrorMessage(Err)
                End If

                'Do not resume as code has been executed by the BL DLL, not PAYE1718 DLL.

            Case Else
                ' An error raised while the system date was forced puts the user's UseSystemDate
                ' setting back before the message is shown.
                If blnSystemDateForced Then
                    gobjGlobalData.CurrentConfiguration.UseSystemDate = blnCurrentUseSystemDate
                End If
                If UCase$(Err.Source) = "NORSAVEL" Then
                    Err.Source = "frmMain.cmdCalculate_Click"
                End If

                Call DisplayErrorMessage(Err)

        End Select

    End Sub
    ''' <summary>
    ''' Any change to the search text resets the search.
    ''' </summary>
    Private Sub txtSearchString_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtSearchString.TextChanged

        Call ResetSearch()
    End Sub
    Private Sub chkNICHoliday_Click()

        If gobjGlobalData.CurrentUser.QPayMode Then
        End If

    End Sub
    ''' <summary>
    ''' The flag is cleared before ChangeAdditionsandDeductions runs. Cancel is disabled only when
    ''' the pay is already Calculated and the change routine returned True; any other combination
    ''' enables it.
    ''' </summary>
    Private Sub cmdChangeAddsDeds_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdChangeAddsDeds.Click
        '---handler for Change button on frmMain
        Dim rtnThisForm As Boolean

        On Error GoTo Err_Handler

        mblnChangeButtonPressedInCalcMode = False
        rtnThisForm = ChangeAdditionsandDeductions()

        If Calculated = True And rtnThisForm = True Then
            cmdCancel.Enabled = False
        Else
            cmdCancel.Enabled = True
        End If

        Exit Sub

Err_Handler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmMain.cmdChangeAddsDeds_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With


    End Sub
    Private Sub cmdMultiPeriod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiPeriod.Click

        On Error GoTo Err_Handler

        ' And binds tighter than Or here, so a salaried employee with zero salary is always
        ' refused, while an hourly employee with zero hours or rate is refused only in QPayMode.
        If gobjGlobalData.CurrentEmployee.Salaried And gobjGlobalData.CurrentEmployee.Salary = 0 _
        Or Not gobjGlobalData.CurrentEmployee.Salaried And (gobjGlobalData.CurrentEmployee.StdHours = 0 Or gobjGlobalData.CurrentEmployee.PayRate = 0) _
        And gobjGlobalData.CurrentEmployee.QPayMode Then

            Call DisplayWarningMessage("Standard pay rate or hours must be defined for this employee before a multi period calculation can be performed.")

            Exit Sub
        End If

        ' A pay rate change found in pay history for this period and employee also stops the
        ' multi-period run.
        If PayRateChangeinPayHistory(Me.Pay.PayWM, Me.Pay.FKEmployee) = True Then
            Call DisplayWarningMessage("Employees pay rate changes - employee must be manually calculated")
            Exit Sub
        End If


        'get max pay period for employee
        Dim rtnPayObject As Boolean
        Dim objPays As New VELRERIX.clsPays

        ' The latest Pay entity is fetched into objPays and, on success, its first item's PKPay is
        ' kept in mlngPKPay; on failure mlngPKPay keeps its previous value.
        rtnPayObject = gobjVELRERIX.TorteTecSelectEntityLatest("Pay", 0, objPays)
        If rtnPayObject = True Then
            mlngPKPay = CInt(objPays.Item(1).PKPay)
        End If

        'get employee object
        mobjEmployee = gobjGlobalData.CurrentEmployee

        ' Outside QPayMode the basic hours, rate and pay on screen are copied into Pay before the
        ' dialog opens.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            'copy current data to Pay object
            With Me.Pay
                .BasicHrs = Me.txtBasicHours.Text
                .BasicRate = Me.txtBasicRate.Text
                .BasicPay = Me.txtBasicPay.Text
            End With
        End If

        'show multiperiod form
        Dim objMultiPeriod As New frmMultiPeriod
        With objMultiPeriod
            ' ShowDialog blocks until frmMultiPeriod closes; MultiPeriodCalc is then cleared on
            ' every exit that does not go through the error handler.
            .ShowDialog()
        End With

        objMultiPeriod = Nothing

        gobjGlobalData.MultiPeriodCalc = False

        Exit Sub

' Errors here are shown to the user rather than raised to the caller.
Err_Handler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmMain.cmdMultiPeriod_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With


    End Sub
End Class
