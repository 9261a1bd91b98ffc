' Reacts to edits on the company form. Amount boxes filter keystrokes through ValidDigit and are
' reformatted by FormatNumber_Renamed when left. Quarterly date boxes are checked by
' ValidateControl: a valid month 3 date fills months 6, 9 and 12, and a valid month 6 date refills
' month 12. The sort code combo passes typed codes with mcolLUBanks to SetComboSortCode, may open
' frmBankMaintenance modally, and then calls RefreshLUBanks. Pension options reload the fund combo
' and call PopulateDeferalLabels, and move-next buttons step tabCompany by index. Most handlers
' set the shared Dirty flag, many only while Populated is True.
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The test reads optAnnual rather than the sender, so cboPaidTaxMonth ends up enabled exactly
    ''' when the annual option is checked, whichever option the mouse was released on.
    ''' </summary>
    Private Sub optQuarterly_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        '*************************************************************************************************************
        'Purpose: enable PaidTaxMonth only when Annual is chosen
        '*************************************************************************************************************

        If optAnnual.Checked = True Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub
    Private Sub txtSSPRec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        ' Asc gives the typed character's code, and ValidDigit receives it with the flags False
        ' and True. ValidDigit returns the code to keep, and a return of 0 marks the key as
        ' refused.
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        ' Writing the returned code back means that when ValidDigit returns a code other than its
        ' input, the substituted character reaches the box instead of the typed one.
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            ' Only Handled makes the text box drop the key; replacing KeyChar with Chr(0) alone
            ' does not stop the event being processed.
            e.Handled = True
        End If
    End Sub

    Private Sub txtSSPRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Dirty is set with no Populated check, so text assigned by code marks the form changed
        ' just as typing does.
        Me.Dirty = True
    End Sub



    Private Sub txtSAPComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSAPComp.Enter
        ' Runs SelectText with 0 each time focus enters the box, the same call each amount box's
        ' Enter handler makes.
        SelectText(txtSAPComp, 0)
    End Sub

    Private Sub txtSAPComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSAPComp.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        ' The same keystroke filter is repeated for each amount box, so a change to the accepted
        ' characters has to be made in every copy, with ValidDigit's arguments kept alike.
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSAPComp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSAPComp.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtSMPRec_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMPRec.Enter
        SelectText(txtSMPRec, 0)
    End Sub

    Private Sub txtSMPRec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSMPRec.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSMPRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMPRec.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtASPPComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtASPPComp.Enter
        SelectText(txtASPPComp, 0)
    End Sub

    Private Sub txtASPPComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtASPPComp.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtASPPComp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPPComp.TextChanged
        Me.Dirty = True

    End Sub

    Private Sub txtASPPRec_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtASPPRec.Enter
        SelectText(txtASPPRec, 0)
    End Sub

    Private Sub txtASPPRec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtASPPRec.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtASPPRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPPRec.TextChanged
        Me.Dirty = True

    End Sub

    Private Sub txtOSPPComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOSPPComp.Enter
        SelectText(txtOSPPComp, 0)

    End Sub

    Private Sub txtOSPPComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOSPPComp.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtOSPPComp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOSPPComp.TextChanged
        Me.Dirty = True

    End Sub

    Private Sub txtOSPPRec_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOSPPRec.Enter
        SelectText(txtOSPPRec, 0)

    End Sub

    Private Sub txtOSPPRec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOSPPRec.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtOSPPRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOSPPRec.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtSMPComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMPComp.Enter
        SelectText(txtSMPComp, 0)

    End Sub

    Private Sub txtSMPComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSMPComp.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSMPComp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMPComp.TextChanged
        Me.Dirty = True

    End Sub

    Private Sub txtSAPRec_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSAPRec.Enter
        SelectText(txtSAPRec, 0)

    End Sub

    Private Sub txtSAPRec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSAPRec.KeyPress
        '**************************************************************************************************************
        'Purpose: only allow the entry of numbers until the OK button is clicked
        '***************************************************************************************************************
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        intKeyAscii = ValidDigit(intKeyAscii, False, True)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSAPRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSAPRec.TextChanged
        Me.Dirty = True

    End Sub

    Private Sub txtSAPComp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSAPComp.Validating
        ' When the box is left, its text is passed to FormatNumber_Renamed with 2. e.Cancel is
        ' never touched here, so focus always moves on.
        FormatNumber_Renamed(txtSAPComp, 2)
    End Sub

    Private Sub txtSMPRec_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSMPRec.Validating
        FormatNumber_Renamed(txtSMPRec, 2)

    End Sub

    Private Sub txtASPPComp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtASPPComp.Validating
        FormatNumber_Renamed(txtASPPComp, 2)

    End Sub

    Private Sub txtOSPPComp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOSPPComp.Validating
        FormatNumber_Renamed(txtOSPPComp, 2)
    End Sub

    Private Sub txtSMPComp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSMPComp.Validating
        FormatNumber_Renamed(txtSMPComp, 2)

    End Sub

    Private Sub txtSAPRec_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSAPRec.Validating
        FormatNumber_Renamed(txtSAPRec, 2)

    End Sub

    Private Sub txtOSPPRec_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOSPPRec.Validating
        FormatNumber_Renamed(txtOSPPRec, 2)

    End Sub

    Private Sub txtASPPRec_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtASPPRec.Validating
        FormatNumber_Renamed(txtASPPRec, 2)

    End Sub

    Private Sub chkSplitPAYEScheme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitPAYEScheme.CheckedChanged
        ' CheckedChanged and CheckStateChanged both fire for a single toggle, so Dirty is set
        ' twice. Neither handler checks Populated.
        Dirty = True
    End Sub

    Private Sub chkSplitPAYEScheme_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitPAYEScheme.CheckStateChanged
        Dirty = True
    End Sub


    Private Sub mecMth12PayslipDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth12PayslipDate.GotFocus, mecMth12PayslipDate.Enter
        ' This handler is wired to both GotFocus and Enter, so SelectMaskedEditText runs twice
        ' with the box and 0 when it gains focus.
        SelectMaskedEditText(mecMth12PayslipDate, 0)
    End Sub

    Private Sub mecMth3PayslipDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth3PayslipDate.GotFocus, mecMth3PayslipDate.Enter


        SelectMaskedEditText(mecMth3PayslipDate, 0)
    End Sub

    Private Sub mecMth6PayslipDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth6PayslipDate.GotFocus, mecMth6PayslipDate.Enter

        SelectMaskedEditText(mecMth6PayslipDate, 0)
    End Sub

    Private Sub mecMth9PayslipDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth9PayslipDate.GotFocus, mecMth9PayslipDate.Enter

        SelectMaskedEditText(mecMth9PayslipDate, 0)
    End Sub


    Private Sub mecMth3PayslipDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecMth12PayslipDate.TextChanged, mecMth3PayslipDate.TextChanged, mecMth6PayslipDate.TextChanged, mecMth9PayslipDate.TextChanged

        ' One handler serves all four payslip date boxes, so dates written into months 6, 9 and 12
        ' by the cascade below also set Dirty when Populated is True.
        If Me.Populated Then Me.Dirty = True

    End Sub

    Private Sub mecMth3PayslipDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth3PayslipDate.Validating
        ' Starting from e.Cancel keeps a cancel set earlier in the event. The local is only ever
        ' raised to True and is copied back at the end.
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("mecMth3PayslipDate") Then
            Cancel = True
        Else
            ' The cascade runs only after ValidateControl passes and only when the text parses as
            ' a date; text that IsDate rejects leaves the later boxes as they were.
            If IsDate(mecMth3PayslipDate.Text) Then
                ' Each later box is offset from the month 3 value, not from the box before it, so
                ' day clamping does not compound. For example, a day 31 start lands on day 30 in a
                ' 30-day target month, while the other boxes keep day 31 where their month has
                ' one. CStr writes the results in the current culture's short date format.
                mecMth6PayslipDate.Text = CStr(DateAdd(DateInterval.Month, 3, CDate(mecMth3PayslipDate.Text)))
                mecMth9PayslipDate.Text = CStr(DateAdd(DateInterval.Month, 6, CDate(mecMth3PayslipDate.Text)))
                mecMth12PayslipDate.Text = CStr(DateAdd(DateInterval.Month, 9, CDate(mecMth3PayslipDate.Text)))

            End If
        End If
        e.Cancel = Cancel
    End Sub


    Private Sub mecMth12PayPeriodEnd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth12PayPeriodEnd.Enter

        SelectMaskedEditText(mecMth12PayPeriodEnd, 0)
    End Sub

    ''' <summary>
    ''' Separate Enter and GotFocus handlers both make the same call, matching the double wiring on
    ''' the other quarter boxes.
    ''' </summary>
    Private Sub mecMth12PayPeriodEnd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth12PayPeriodEnd.GotFocus

        SelectMaskedEditText(mecMth12PayPeriodEnd, 0)
    End Sub

    Private Sub mecMth3PayPeriodEnd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth3PayPeriodEnd.GotFocus, mecMth3PayPeriodEnd.Enter

        SelectMaskedEditText(mecMth3PayPeriodEnd, 0)
    End Sub


    Private Sub mecMth6PayPeriodEnd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth6PayPeriodEnd.GotFocus, mecMth6PayPeriodEnd.Enter

        SelectMaskedEditText(mecMth6PayPeriodEnd, 0)
    End Sub


    Private Sub mecMth9PayPeriodEnd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecMth9PayPeriodEnd.GotFocus, mecMth9PayPeriodEnd.Enter

        SelectMaskedEditText(mecMth9PayPeriodEnd, 0)
    End Sub


    Private Sub mecMth3PayPeriodEnd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecMth12PayPeriodEnd.TextChanged, mecMth3PayPeriodEnd.TextChanged, mecMth6PayPeriodEnd.TextChanged, mecMth9PayPeriodEnd.TextChanged


        ' Shared by all four pay period end boxes, so the cascade writes below raise Dirty once
        ' Populated is True.
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub mecMth3PayPeriodEnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth3PayPeriodEnd.Validating
        Dim Cancel As Boolean = e.Cancel
        ' Pay period end boxes follow the same validate-then-cascade steps as the payslip dates,
        ' each checked through ValidateControl by the name string passed.
        If Not ValidateControl(" mecMth3PayPeriodEnd") Then
            Cancel = True
        Else
            If IsDate(mecMth3PayPeriodEnd.Text) Then
                ' As with payslip dates, months 6, 9 and 12 are set to 3, 6 and 9 months after
                ' month 3, each measured from month 3 itself.
                mecMth6PayPeriodEnd.Text = CStr(DateAdd(DateInterval.Month, 3, CDate(mecMth3PayPeriodEnd.Text)))
                mecMth9PayPeriodEnd.Text = CStr(DateAdd(DateInterval.Month, 6, CDate(mecMth3PayPeriodEnd.Text)))
                mecMth12PayPeriodEnd.Text = CStr(DateAdd(DateInterval.Month, 9, CDate(mecMth3PayPeriodEnd.Text)))

            End If
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub mecMth6PayPeriodEnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth6PayPeriodEnd.Validating
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl(" mecMth6PayPeriodEnd") Then
            Cancel = True
        Else
            If IsDate(mecMth6PayPeriodEnd.Text) Then
                ' A valid month 6 date refills only month 12, six months on, and month 9 keeps its
                ' value. A later valid month 3 entry overwrites this month 12 value again, so the
                ' last box validated wins.
                mecMth12PayPeriodEnd.Text = CStr(DateAdd(DateInterval.Month, 6, CDate(mecMth6PayPeriodEnd.Text)))
            End If
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub mecMth6PayslipDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth6PayslipDate.Validating
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("mecMth6PayslipDate") Then
            Cancel = True
        Else
            If IsDate(mecMth6PayslipDate.Text) Then
                ' Mirrors the pay period end rule: month 12 becomes month 6 plus six months, and
                ' month 9 is left alone.
                mecMth12PayslipDate.Text = CStr(DateAdd(DateInterval.Month, 6, CDate(mecMth6PayslipDate.Text)))

            End If
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub mecWeekPayPeriodEnd_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecWeekPayPeriodEnd.MaskInputRejected

    End Sub


    Private Sub mecMth9PayPeriodEnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth9PayPeriodEnd.Validating
        ' The month 9 and month 12 boxes only validate; nothing is derived from them, so they end
        ' the cascade.
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("mecMth9PayPeriodEnd") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub mecMth9PayslipDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth9PayslipDate.Validating
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("mecMth9PayslipDate") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub mecMth12PayPeriodEnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth12PayPeriodEnd.Validating
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("mecMth12PayPeriodEnd") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub mecMth12PayslipDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecMth12PayslipDate.Validating
        Dim Cancel As Boolean = e.Cancel

        ' Validating runs only when this box itself loses focus, so a value written here by the
        ' cascade is checked only if the user later enters and leaves the box.
        If Not ValidateControl("mecMth12PayslipDate") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub chkOnePageCalcAuditReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnePageCalcAuditReport.CheckedChanged
        ' CheckedChanged is guarded by Populated while the Click handler below is not. A user
        ' click therefore always sets Dirty, and a value set by code sets it only once Populated
        ' is True.
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub chkOnePageCalcAuditReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnePageCalcAuditReport.Click
        Me.Dirty = True
    End Sub

    Private Sub chkSmallEmployer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSmallEmployer.CheckedChanged
        If Me.Populated Then Me.Dirty = True
    End Sub
    Private Sub chkSmallEmployer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSmallEmployer.Click
        Me.Dirty = True
    End Sub

    Private Sub chkForiegnTaxDeduction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkForiegnTaxDeduction.CheckedChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub chkForiegnTaxDeduction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkForiegnTaxDeduction.Click
        Me.Dirty = True

    End Sub

    Private Sub chkRTIOnBoarded_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRTIOnBoarded.CheckedChanged
        If Me.Populated Then Me.Dirty = True
    End Sub


    Private Sub chkShowRetainedHolidayPay_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowRetainedHolidayPay.CheckedChanged
        If Populated Then Dirty = True

    End Sub

    Private Sub chkShowRetainedHolidayPay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowRetainedHolidayPay.Click
        If Populated Then Dirty = True

    End Sub

    Private Sub cboAEFundName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAEFundName.SelectedIndexChanged
        ' Any change of fund selection, including one made by code, sets Dirty only while
        ' Populated is True.
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub chkAllowTalmevikToAssessWorkers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowTalmevikToAssessWorkers.CheckedChanged

        ' Dirty is set on every change of this box, checked or unchecked, before the branch below;
        ' only checking it does more.
        Me.Dirty = True


        If chkAllowTalmevikToAssessWorkers.Checked = True Then

            ' In insert mode, -1 is passed in place of mobjCompany.PKCompany; otherwise the fund
            ' list is filled using this company's key.
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                Call PopulateAEPensionFund(-1, cboAEFundName)
            Else
                Call PopulateAEPensionFund(mobjCompany.PKCompany, cboAEFundName)
            End If
            ' The three postponement boxes are forced on only while Populated is True, so loading
            ' saved settings does not overwrite them. Each assignment also runs that box's own
            ' CheckedChanged handler.
            If Populated Then
                chkPostponeOnStaging.Checked = True
                chkEnableEJPostponement.Checked = True
                chkPostponeOnNewEmployment.Checked = True
            End If
            ' PopulateDeferalLabels runs last, after the fund list and postponement boxes have
            ' been set.
            Call PopulateDeferalLabels()
        End If
    End Sub

    Private Sub chkAllowTalmevikToAssessWorkers_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowTalmevikToAssessWorkers.CheckStateChanged
        Me.Dirty = True
    End Sub


    Private Sub chkAllowTalmevikToAssessWorkers_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkAllowTalmevikToAssessWorkers.Validating
        ' EnableControlsAEPension runs when focus leaves the box rather than on each toggle, and
        ' e.Cancel is left as it was.
        EnableControlsAEPension()
    End Sub

    Private Sub fraTax_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles fraTax.Paint

    End Sub

    Private Sub Frame6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame6.Enter

    End Sub


    Private Sub txtSAUTR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSAUTR.TextChanged
        Me.Dirty = True

    End Sub

    Private Sub chkClaimEmpAllow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClaimEmpAllow.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkUseForHMRCRepayments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseForHMRCRepayments.CheckedChanged
        Me.Dirty = True
    End Sub


    Private Sub cmdHMRCAddNewBank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHMRCAddNewBank.Click
        '****************************************************
        'Purpose: Display the Bank Maintenance window with
        'functionality to add a new bank
        '*****************************************************

        On Error GoTo ErrorHandler

        ' The dialog is opened modally with no NewSortCode set, and this handler resumes only
        ' after it closes.
        Dim objBankEdit As New frmBankMaintenance
        With objBankEdit
            .ShowDialog()
        End With
        objBankEdit = Nothing

        ' RefreshLUBanks is called whatever the dialog's outcome, because ShowDialog's return
        ' value is not read.
        Call RefreshLUBanks()

        Exit Sub

ErrorHandler:

        ' If Err.Source is NORSAVEL in any letter case, it is replaced with this method's name
        ' before DisplayErrorMessage shows the error. Errors from any other source keep their own
        ' Source.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdHMRCAddNewBank_Click"
            End If
            DisplayErrorMessage(Err())
        End With

    End Sub


    Private Sub cboHMRCBankSortCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHMRCBankSortCode.KeyUp

        ' KeyCode is the key without modifiers. Shift takes the modifier bits from KeyData by
        ' integer division; for example, Ctrl+Shift+A is &H30041, which gives 3.
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        Dim objBankEdit As frmBankMaintenance
        Dim strBankSortCode As String
        Dim strMsg As String

        On Error GoTo ErrorHandler

        ' The text is read before SetComboSortCode runs, so the value later handed to the dialog
        ' is the code as typed.
        strBankSortCode = cboHMRCBankSortCode.Text

        ' Arrow, Delete and Backspace keys skip the lookup, so the user can move and erase within
        ' the sort code without a match attempt or prompt on every key.
        If KeyCode <> System.Windows.Forms.Keys.Left And _
           KeyCode <> System.Windows.Forms.Keys.Right And _
           KeyCode <> System.Windows.Forms.Keys.Delete And _
           KeyCode <> System.Windows.Forms.Keys.Back Then

            ' SetComboSortCode gets the combo, the typed text and mcolLUBanks; only a False result
            ' leads on to the offer to add a bank.
            If SetComboSortCode(cboHMRCBankSortCode, strBankSortCode, mcolLUBanks) = False Then

                'The sort code does not exist within the collection of banks, therefore ask the user if they want to add it

                If Len(cboHMRCBankSortCode.Text) = 6 Then

                    ' The offer is made only when the text is exactly 6 characters long, so a
                    ' partly typed code raises no prompt. A No answer leaves the combo as typed.
                    strMsg = "Do you want to add a new Bank?"

                    If MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then

                        objBankEdit = New frmBankMaintenance
                        With objBankEdit
                            ' The typed code goes to the dialog through NewSortCode and is read
                            ' back after the dialog closes, so the dialog can return a different
                            ' code or none.
                            .NewSortCode = strBankSortCode
                            .ShowDialog()
                            strBankSortCode = .NewSortCode
                        End With
                        objBankEdit = Nothing

                        ' RefreshLUBanks runs before the returned code is put back into the combo,
                        ' whatever the user did in the dialog.
                        Call RefreshLUBanks()

                        ' The returned code is written only when it is neither Nothing nor empty;
                        ' otherwise the combo keeps what was typed.
                        If (strBankSortCode Is Nothing) = False Then
                            If strBankSortCode.Length > 0 Then
                                cboHMRCBankSortCode.Text = strBankSortCode
                            End If
                        End If

                    End If

                End If

            End If

        End If

        Exit Sub

ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cboHMRCBankSortCode_KeyUp"
            End If
            DisplayErrorMessage(Err())
        End With

    End Sub


    Private Sub cboHMRCBankSortCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboHMRCBankSortCode.Validating

        Dim Cancel As Boolean = e.Cancel

        If Not ValidateControl("cboBankSortCode") Then
            Cancel = True

        End If

        e.Cancel = Cancel

    End Sub


    Private Sub txtSAUTR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSAUTR.Validating

        Dim Cancel As Boolean = e.Cancel

        ' An empty UTR is accepted. A non-empty one must pass both IsNumericNet and
        ' CheckCharacter, and either failure shows the same message and cancels, so focus stays in
        ' the box.
        If txtSAUTR.Text <> "" Then

            If IsNumericNet(txtSAUTR.Text) = True Then

                ' CheckCharacter receives the value converted by CDbl, which has no leading zeros:
                ' text 0012 arrives as 12.
                If CheckCharacter(CDbl(txtSAUTR.Text)) = False Then
                    DisplayValidationMessage("Invalid Self Assessment UTR.")
                    Cancel = True
                End If
            Else
                DisplayValidationMessage("Invalid Self Assessment UTR.")
                Cancel = True
            End If

        End If

        e.Cancel = Cancel

    End Sub



    Private Sub cboHMRCBankSortCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHMRCBankSortCode.SelectedIndexChanged

        On Error GoTo ErrorHandler

        ' Nothing happens before Populated is True, so filling the combo during load neither
        ' updates the labels nor sets Dirty.
        If Me.Populated = True Then
            ' The name and branch labels are filled from mcolLUBanks for the sort code now in the
            ' combo.
            PopulateLabelsforLUBank(cboHMRCBankSortCode, lblHMRCBankName, lblHMRCBankBranch, mcolLUBanks)

            ' Clearing the sort code while chkBACSTEL is checked unchecks it, reloads the file
            ' format list through PopulateLUBACSFileFormatCombo(False) and selects Standard
            ' Format. With BACSTEL already unchecked, the format choice is left alone.
            If cboHMRCBankSortCode.Text.Trim() = "" Then
                If chkBACSTEL.Checked = True Then

                    chkBACSTEL.Checked = False
                    PopulateLUBACSFileFormatCombo(False)
                    cboBACSFileFormat.Text = "Standard Format"
                End If
            End If
            Me.Dirty = True
        End If

        Exit Sub

ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cboHMRCBankSortCode_SelectedIndexChanged"
            End If
            DisplayErrorMessage(Err())
        End With

    End Sub


    Private Sub txtHMRCAccountNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHMRCAccountNumber.TextChanged
        If Me.Populated = True Then Me.Dirty = True

    End Sub



    Private Sub cmdPensionMovenext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPensionMovenext.Click

        ' With worker assessment on, the move goes one page on; with it off, the index jumps by
        ' three. From index 4, for example, the move lands on 5 or on 7, skipping the two pages
        ' between.
        If chkAllowTalmevikToAssessWorkers.Checked Then
            tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
        Else
            tabCompany.SelectedIndex = tabCompany.SelectedIndex + 3
        End If
    End Sub


    Private Sub cmdTaxMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub

    Private Sub cmdCalendarMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalendarMoveNext.Click
        ' Each of these move-next buttons adds one to SelectedIndex, so the page reached depends
        ' only on the page order in tabCompany.
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub


    Private Sub cmdGeneralMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGeneralMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub cmdPaymentsMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPaymentsMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTaxMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub optMonthly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMonthly.CheckedChanged
        ' The three frequency options set Dirty only while Populated is True, and none of these
        ' handlers touches cboPaidTaxMonth.
        If Me.Populated = True Then Me.Dirty = True

    End Sub

    Private Sub optQuarterly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQuarterly.CheckedChanged
        If Me.Populated = True Then Me.Dirty = True

    End Sub

    Private Sub optAnnual_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnnual.CheckedChanged
        If Me.Populated = True Then Me.Dirty = True

    End Sub

    Private Sub chkMicroEmployerTempRelaxation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMicroEmployerTempRelaxation.CheckedChanged
        If Me.Populated = True Then Me.Dirty = True

    End Sub

    Private Sub radPRPAlignTaxPeriod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPRPAlignTaxPeriod.CheckedChanged
        If Populated Then
            Dirty = True
            ' Besides Dirty, mblnDirtyPRPAlignRelevantPayPeriod is raised, so a change to this
            ' alignment choice is recorded separately.
            mblnDirtyPRPAlignRelevantPayPeriod = True
            Call PopulateDeferalLabels()
        End If
    End Sub


    Private Sub radPRPAlignRelevantPayPeriod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPRPAlignRelevantPayPeriod.CheckedChanged
        If Populated Then
            Dirty = True
            ' Choosing relevant pay period alignment forces radAlignPayPeriodEnd on before the
            ' deferral labels are rebuilt.
            radAlignPayPeriodEnd.Checked = True
            Call PopulateDeferalLabels()
        End If
    End Sub
    Private Sub cmdAEMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAEMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub

    Private Sub cmdEJMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEJMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub

    Private Sub chkEnableEJPostponement_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableEJPostponement.CheckedChanged
        If Populated Then Dirty = True

    End Sub

    Private Sub chkEnableEJPostponement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableEJPostponement.Click
        If Populated Then Dirty = True
    End Sub

    Private Sub chkPostponeOnNewEmployment_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPostponeOnNewEmployment.CheckedChanged
        ' Unlike the other postponement boxes' CheckedChanged handlers, this one sets Dirty
        ' without a Populated check, so any change made by code marks the form changed.
        Dirty = True

    End Sub

    Private Sub chkPostponeOnNewEmployment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPostponeOnNewEmployment.Click
        If Populated Then Dirty = True
    End Sub

    Private Sub chkPostponeOnStaging_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPostponeOnStaging.CheckedChanged
        If Populated Then Dirty = True

    End Sub

    Private Sub chkPostponeOnStaging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPostponeOnStaging.Click
        If Populated Then Dirty = True
    End Sub

    Private Sub radStagingPayPeriodPostponement_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radStagingPayPeriodPostponement.CheckedChanged
        If Populated Then
            Dirty = True
            ' The mask is removed before the text is cleared, and DateMask is applied afterwards,
            ' so the delay date box is emptied and no earlier date survives the switch to pay
            ' period postponement.
            mecDelayAssessmentDate.Mask = ""
            mecDelayAssessmentDate.Text = ""
            mecDelayAssessmentDate.Mask = DateMask()

        End If

    End Sub

    Private Sub radStagingPayPeriodPostponement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radStagingPayPeriodPostponement.Click
        If Populated Then
            ' Click repeats the CheckedChanged reset, so clicking the option while it is already
            ' checked, which raises no CheckedChanged, still clears the date.
            Dirty = True
            mecDelayAssessmentDate.Mask = ""
            mecDelayAssessmentDate.Text = ""
            mecDelayAssessmentDate.Mask = DateMask()
        End If
    End Sub

    Private Sub cboWeeks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWeeks.Click
        If Populated Then
            ' Click sets Dirty and DirtyWeeklyPostponement without rebuilding labels; the
            ' SelectedIndexChanged handler below also calls PopulateDeferalLabels.
            Dirty = True
            DirtyWeeklyPostponement = True

        End If

    End Sub

    Private Sub cboWeeks_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWeeks.SelectedIndexChanged
        If Populated Then
            Dirty = True
            DirtyWeeklyPostponement = True
            ' Each pay frequency combo raises its own flag (weekly, two-weekly, four-weekly or
            ' monthly), so each frequency's change is recorded separately before the labels are
            ' rebuilt.
            PopulateDeferalLabels()
        End If
    End Sub

    Private Sub cboTwoWeeks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTwoWeeks.Click
        If Populated Then
            Dirty = True
            Dirty2WeeklyPostponement = True
        End If

    End Sub

    Private Sub cboTwoWeeks_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTwoWeeks.SelectedIndexChanged
        If Populated Then
            Dirty = True
            Dirty2WeeklyPostponement = True
            PopulateDeferalLabels()
        End If
    End Sub

    Private Sub cboFourWeeks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFourWeeks.Click
        If Populated Then
            Dirty = True
            Dirty4WeeklyPostponement = True
        End If
    End Sub

    Private Sub cboFourWeeks_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFourWeeks.SelectedIndexChanged
        If Populated Then
            Dirty = True
            Dirty4WeeklyPostponement = True
            PopulateDeferalLabels()
        End If
    End Sub

    Private Sub cboMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonthly.Click
        If Populated Then
            Dirty = True
            DirtyMonthlyPostponement = True

        End If
    End Sub

    Private Sub cboMonthly_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonthly.SelectedIndexChanged
        If Populated Then
            Dirty = True
            DirtyMonthlyPostponement = True
            PopulateDeferalLabels()
        End If
    End Sub

    Private Sub radStagingOwnPostponement_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radStagingOwnPostponement.CheckedChanged
        ' Own postponement sets only Dirty; unlike the pay period option, it leaves
        ' mecDelayAssessmentDate as entered.
        If Populated Then Dirty = True
    End Sub


    Private Sub mecDelayAssessmentDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDelayAssessmentDate.Enter
        ' Enter and GotFocus both call SelectMaskedEditText with 0 on the delay date box, as the
        ' quarter date boxes do.
        SelectMaskedEditText(mecDelayAssessmentDate, 0)

    End Sub

    Private Sub mecDelayAssessmentDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDelayAssessmentDate.GotFocus
        SelectMaskedEditText(mecDelayAssessmentDate, 0)

    End Sub
End Class
