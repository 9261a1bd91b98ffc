' Sets which controls on the pay additions and deductions form are enabled, visible, editable or
' display-only, and fills in default holiday, KIT-day and SSP qualifying-day values. The rules
' depend on the form state, the QPay flags of the current user and employee, the tax year text on
' the MDI form, and dates on the current employee and mObjPay. Within each Enable method, later
' statements override earlier colouring, so moving a block changes the result. Every method
' re-raises errors: an error whose source is "NORSAVEL" (in any case) is tagged with the method
' name first. TidyForm drops mObjPay and the collections the other methods read, so it must run
' only after them.
Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Default state allows Close only when the form is Dirty; modification state enables Undo and
	''' Save and locks Close. The checks after the Select override both states.
	''' </summary>
	Private Sub EnableStudentLoanControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrorHandler

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdUndoStudentLoan.Enabled = False
                cmdSaveStudentLoan.Enabled = False
                cmdClose.Enabled = Dirty

            Case qgFormStateEnum.qgFormStateModification
                cmdUndoStudentLoan.Enabled = True
                cmdSaveStudentLoan.Enabled = True
                cmdClose.Enabled = False
        End Select
        ' A student loan that starts after this pay's date locks Undo and Save, even in
        ' modification state.
        If gobjGlobalData.CurrentEmployee.StudentLoanStartDate > mObjPay.PayDate Then
            cmdUndoStudentLoan.Enabled = False
            cmdSaveStudentLoan.Enabled = False
        End If

        ' The plan type group is shown only when the employee is not in QPay mode.
        If gobjGlobalData.CurrentEmployee.QPayMode = False Then
            grpPlanType.Visible = True
        Else
            grpPlanType.Visible = False
        End If

        Exit Sub
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.EnableStudentLoanControls"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

	''' <summary>
	''' The Select sets the pay buttons. Then the qualifying-days box's edit or display type is
	''' chosen from the QPay user flag or the tax year, and later SSP and student-loan date checks
	''' can switch controls back to display-only.
	''' </summary>
	Private Sub EnablePayControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrorHandler
        Dim vobjForm As frmMDI
        Dim vlngControlType As qgControlTypeEnum

        ' If the MDI form is not open this returns Nothing, so reading cboTaxYear below raises an
        ' error, which goes to the handler.
        vobjForm = Application.OpenForms("frmMDI")
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdUndoPay.Enabled = False
                cmdSavePay.Enabled = False
                cmdClose.Enabled = Dirty

            Case qgFormStateEnum.qgFormStateModification
                cmdUndoPay.Enabled = True
                cmdSavePay.Enabled = True
                cmdClose.Enabled = False
        End Select
        ' In QPay user mode the qualifying days box is display-only. CInt fails on non-numeric
        ' text, and that error is re-raised.
        If gobjGlobalData.CurrentUser.QPayMode Then
            vlngControlType = qgControlTypeEnum.qgControlTypedisplay
            If CInt(txtQualifyingDays.Text) < 1 Then
                ' The display call is followed straight away by an edit call, so chkDays ends up
                ' editable when fewer than 1 qualifying day is entered.
                Call ShowControlColourControl(chkDays, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourControl(chkDays, qgControlTypeEnum.qgControlTypeEdit)
            End If
        Else
            ' The tax year text's first four characters are compared as a number. For example,
            ' "2005/06" gives 2005 < 2006, so the box is editable, and "2006/07" makes it
            ' display-only.
            If LeftString(vobjForm.cboTaxYear.Text, 4) < 2006 Then
                vlngControlType = qgControlTypeEnum.qgControlTypeEdit
            Else
                vlngControlType = qgControlTypeEnum.qgControlTypedisplay
            End If
        End If

        ' The label and controls depend on the tax year for non-QPay employees. For example,
        ' "2010/11" hides the ASPP controls and shows "SPP"; "2015/16" (over 2014) shows "SPP"
        ' plus the ShPP controls. Years 2011–2014, and any QPay employee, get "OSPP". No branch
        ' here makes the ASPP controls visible again.
        If gobjGlobalData.CurrentEmployee.QPayMode = False And LeftString(vobjForm.cboTaxYear.Text, 4) < 2011 Then
            lblASPP.Visible = False
            txtASPPTotal.Visible = False
            _lblFormLabel_42.Text = "SPP"
        ElseIf gobjGlobalData.CurrentEmployee.QPayMode = False And LeftString(vobjForm.cboTaxYear.Text, 4) > 2014 Then
            _lblFormLabel_42.Text = "SPP"
            lblShPP.Visible = True
            txtShPPTotal.Visible = True
        Else
            _lblFormLabel_42.Text = "OSPP"
        End If

        Call ShowControlColourTextBox(txtQualifyingDays, vlngControlType)
        Call ShowControlColourTextBox(txtSLPreCalculated, qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourControl(chkSLCalc, qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourTextBox(txtNewBasic, qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtSSPPaid, qgControlTypeEnum.qgControlTypedisplay)

        Call ShowControlColourTextBox(txtSMPAmount, qgControlTypeEnum.qgControlTypeEdit)
        ' SPP and SAP amount controls exist only from tax year 2003. Val returns 0 for non-numeric
        ' text, which hides them.
        If Val(LeftString(frmMDI.cboTaxYear.Text, 4)) >= 2003 Then
            lblSPP.Visible = True
            txtSPPAmount.Visible = True
            Call ShowControlColourTextBox(txtSPPAmount, qgControlTypeEnum.qgControlTypeEdit)

            lblSAP.Visible = True
            txtSAPAmount.Visible = True
            Call ShowControlColourTextBox(txtSAPAmount, qgControlTypeEnum.qgControlTypeEdit)
        Else
            lblSPP.Visible = False
            txtSPPAmount.Visible = False
            lblSAP.Visible = False
            txtSAPAmount.Visible = False
        End If


        ' Only a QPay user working on an employee without SSPAllowed gets a read-only SSP value.
        ' Every other case is editable.
        If gobjGlobalData.CurrentUser.QPayMode Then

            If gobjGlobalData.CurrentEmployee.SSPAllowed = False Then
                Call ShowControlColourTextBox(txtSSPValue, qgControlTypeEnum.qgControlTypedisplay)

            Else
                Call ShowControlColourTextBox(txtSSPValue, qgControlTypeEnum.qgControlTypeEdit)

            End If
        Else
            Call ShowControlColourTextBox(txtSSPValue, qgControlTypeEnum.qgControlTypeEdit)
        End If

        ' Ticking the calculate option clears any pre-calculated student loan figure and makes it
        ' read-only, overriding the edit colouring set above.
        If chkSLCalc.CheckState = CheckState.Checked Then
            txtSLPreCalculated.Text = "0.00"
            Call ShowControlColourTextBox(txtSLPreCalculated, qgControlTypeEnum.qgControlTypedisplay)
        Else
            Call ShowControlColourTextBox(txtSLPreCalculated, qgControlTypeEnum.qgControlTypeEdit)
        End If
        ' When an SSP start date is set and this pay falls before it, every SSP input becomes
        ' display-only, overriding the earlier choices.
        If gobjGlobalData.CurrentEmployee.SSPStartDate <> DateNotDefined() Then
            If mObjPay.PayDate < gobjGlobalData.CurrentEmployee.SSPStartDate Then

                Call ShowControlColourControl(chkDays, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtSSPValue, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtQualifyingDays, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtSSPPaid, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtNewBasic, qgControlTypeEnum.qgControlTypedisplay)

            End If
        End If
        ' As in EnableStudentLoanControls, a loan starting after the pay date locks the calculate
        ' option and the pre-calculated amount.
        If gobjGlobalData.CurrentEmployee.StudentLoanStartDate > mObjPay.PayDate Then
            chkSLCalc.Enabled = False
            Call ShowControlColourTextBox(txtSLPreCalculated, qgControlTypeEnum.qgControlTypedisplay)
        End If
        Exit Sub
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.EnablePayControls"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

	''' <summary>
	''' In default state the list is usable and Delete is enabled only when mcolPayDeductions has
	''' rows. In modification state the list is disabled and its selection hidden, so the row being
	''' edited cannot change until Undo or Save.
	''' </summary>
	Private Sub EnableDeductionControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrorHandler

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault
                With lvwDeduction
                    .FullRowSelect = True
                    .HideSelection = False
                    .Enabled = True
                End With

                cmdAddNewDeduction.Enabled = True
                If mcolPayDeductions.Count > 0 Then
                    cmdDeleteDeduction.Enabled = True
                Else
                    cmdDeleteDeduction.Enabled = False
                End If
                cmdUndoDeduction.Enabled = False
                cmdSaveDeduction.Enabled = False
                cmdClose.Enabled = Dirty

            Case qgFormStateEnum.qgFormStateModification
                With lvwDeduction
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With

                cmdAddNewDeduction.Enabled = False
                cmdDeleteDeduction.Enabled = False
                cmdUndoDeduction.Enabled = True
                cmdSaveDeduction.Enabled = True
                cmdClose.Enabled = False
        End Select

        Exit Sub
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.EnableDeductionControls"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

	''' <summary>
	''' Makes the four AEO text boxes display-only, with no dependence on form state.
	''' </summary>
	Private Sub EnableAEOControls()

        On Error GoTo ErrorHandler

        Call ShowControlColourTextBox(txtOrderType, qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(TxtAEOAmount, qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtCFDeficit, qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtCFPER, qgControlTypeEnum.qgControlTypedisplay)
        Exit Sub
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.EnableAEOControls"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

	''' <summary>
	''' Enables the frames for the selected tab index and disables the rest. Index 6 disables them
	''' all and decides the AE pension frame separately. Indexes not listed, such as 2, leave the
	''' frames as they were. Returns True unless an error is raised.
	''' </summary>
	Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean

        On Error GoTo ErrorHandler

        Dim vblnEnable As Boolean
        Dim vobjPensionFunds As VELRERIX.clsEmployeePensionFunds
        Dim vobjPensionFund As VELRERIX.clsEmployeePensionFund

        Select Case vlngCurrentTab

            Case 0 'Additions
                fraAdditions.Enabled = True

                fraDeduction.Enabled = False
                fraSSP.Enabled = False
                fraPay.Enabled = False
                fraStudentLoan.Enabled = False
                fraMainPensionFund.Enabled = False
                fraAdditionalPensioonFund.Enabled = False
                fraAbsenceRecording.Enabled = False
                fraAbsenceDetails.Enabled = False

            Case 1 'Deductions
                fraDeduction.Enabled = True

                fraAdditions.Enabled = False
                fraSSP.Enabled = False
                fraPay.Enabled = False
                fraStudentLoan.Enabled = False
                fraMainPensionFund.Enabled = False
                fraAdditionalPensioonFund.Enabled = False
                fraAbsenceRecording.Enabled = False
                fraAbsenceDetails.Enabled = False

            Case 3
                fraAbsenceRecording.Enabled = True

                fraAbsenceDetails.Enabled = True

                fraAdditions.Enabled = False
                fraDeduction.Enabled = False
                fraSSP.Enabled = False
                fraPay.Enabled = False
                fraStudentLoan.Enabled = False
                fraMainPensionFund.Enabled = False
                fraAdditionalPensioonFund.Enabled = False
                ' For non-QPay users the basic adjustment choice is forced to option 2, and
                ' options 0 and 1 are disabled.
                If gobjGlobalData.CurrentUser.QPayMode = False Then
                    optBasicAdjustment(0).Enabled = False
                    optBasicAdjustment(1).Enabled = False
                    optBasicAdjustment(2).Enabled = True
                    optBasicAdjustment(2).Checked = True
                End If

            Case 5
                fraMainPensionFund.Enabled = True

                fraAdditionalPensioonFund.Enabled = True

                fraAdditions.Enabled = False
                fraDeduction.Enabled = False
                fraSSP.Enabled = False
                fraPay.Enabled = False
                fraStudentLoan.Enabled = False
                fraAbsenceRecording.Enabled = False
                fraAbsenceDetails.Enabled = False
            Case 4
                fraStudentLoan.Enabled = True

                fraAdditions.Enabled = False
                fraDeduction.Enabled = False
                fraSSP.Enabled = False
                fraPay.Enabled = False
                fraMainPensionFund.Enabled = False
                fraAdditionalPensioonFund.Enabled = False
                fraAbsenceRecording.Enabled = False
                fraAbsenceDetails.Enabled = False
            Case 6
                fraAdditions.Enabled = False
                fraDeduction.Enabled = False
                fraSSP.Enabled = False
                fraPay.Enabled = False
                fraStudentLoan.Enabled = False
                fraMainPensionFund.Enabled = False
                fraAdditionalPensioonFund.Enabled = False
                fraAbsenceRecording.Enabled = False
                fraAbsenceDetails.Enabled = False

                'shd not assume that they are able to assess employees if qpay

                'only if NOT QPay
                If gobjGlobalData.CurrentEmployee.QPayMode Then
                    ' For a QPay employee, the AE pension frame is enabled only when the fund
                    ' lookup succeeds and at least one of the employee's funds has AEPension set.
                    ' A failed lookup or no such fund leaves it disabled.
                    vblnEnable = False

                    vobjPensionFunds = New VELRERIX.clsEmployeePensionFunds()
                    If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(gobjGlobalData.CurrentEmployee.PKEmployee, vobjPensionFunds) = True Then
                        For Each vobjPensionFund In vobjPensionFunds.CollectionObj
                            If vobjPensionFund.AEPension Then
                                vblnEnable = True
                            End If
                        Next vobjPensionFund
                    End If

                Else

                    ' For non-QPay employees the company setting alone decides, and the fund name
                    ' combo follows it between edit and display.
                    If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True Then
                        Call ShowControlColourcbo(cboAEFundName, qgControlTypeEnum.qgControlTypeEdit)
                        vblnEnable = True
                    Else
                        vblnEnable = False
                        Call ShowControlColourcbo(cboAEFundName, qgControlTypeEnum.qgControlTypedisplay)
                    End If
                End If

                With fraAEPension
                    .Enabled = vblnEnable
                    ' A disabled AE pension frame also loses its Undo and Save buttons, so no
                    ' pending change can be saved from it.
                    If Not vblnEnable = True Then
                        cmdUndoAePension.Enabled = False
                        cmdSaveAEPension.Enabled = False
                    End If
                End With

        End Select

        EnableTabs = True

        Exit Function
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.EnableTabs"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

	''' <summary>
	''' Releases the pay, the employee and every collection the form holds. Afterwards, any method
	''' here that reads mcolPayDeductions, mcolPayHolidays or mObjPay would fail, so call it only
	''' when the form is finished.
	''' </summary>
	Private Sub TidyForm()

        On Error GoTo ErrorHandler


        mObjPay = Nothing

        mcolPayAdditions = Nothing
        mcolPayDeductions = Nothing
        mcolPayAbsences = Nothing
        mcolPaySAPs = Nothing
        mcolPaySicks = Nothing
        mcolPaySMPs = Nothing
        mcolPaySPPs = Nothing
        mcolPaySharedPLs = Nothing
        mcolPartnerDetailss = Nothing
        mcolPayAEOs = Nothing
        mcolPayPensionFunds = Nothing
        mcolPayTaxCredits = Nothing
        mcolPayHolidays = Nothing
        mobjEmployee = Nothing
        mcolCompanyAdditions = Nothing
        mcolCompanyDeductions = Nothing
        mcolPensionFunds = Nothing
        mcolLUPensionSchemeTypes = Nothing
        Exit Sub
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.TidyForm"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

	''' <summary>
	''' Resets the combos, holiday credit boxes and KIT or split-day boxes to their starting values.
	''' Populated is cleared during the reset and its earlier value restored at the end.
	''' </summary>
	Private Function SetDefaultValues() As Boolean

        On Error GoTo ErrorHandler
        Dim vblnPopulated As Boolean
        'update the customer and gl code combos

        vblnPopulated = Populated
        Populated = False
        ' Each combo selects its first item only when it has items, since setting SelectedIndex 0
        ' on an empty list throws.
        If cboCustomerCode.Items.Count > 0 Then
            cboCustomerCode.SelectedIndex = 0
        End If

        If cboBillingRateCode.Items.Count > 0 Then
            cboBillingRateCode.SelectedIndex = 0
        End If

        txtHolidayTaken.Text = "0.00"

        ' With no pay holiday rows, the balance is the employee's carried-forward accrued minus
        ' taken plus adjustment, rounded to 2 places away from zero. For example, 10.125 − 3 + 0.5
        ' = 7.625 becomes 7.63.
        If mcolPayHolidays.Count = 0 Then

            txtHolidayGPPer.Text = FormatString(gobjGlobalData.CurrentEmployee.HolidayGPPer, mstr_CURRENCY_FORMAT)
            txtHolPayCreditTaken.Text = "0.00"
            txtHolCreditsAdjustment.Text = "0.00"

            txtHolPayCreditsBalance.Text = System.Math.Round(gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued - gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken + gobjGlobalData.CurrentEmployee.CFHolidayCreditsAdjustment, 2, MidpointRounding.AwayFromZero)

        Else
            If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 Or gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0 Then
                ' Actually need to check if the lastpaystatus is 3 to determine the value of holiday gp per
                ' or just use Cf holiday credit acru  - taken + adjust. Dont really need this if employee table's cf field gets updated properly.
                If mcolPayHolidays.Count > 0 And mcolPayHolidays.Item(1).HolidayPayCreditsAccruedThisPeriod > 0 Then
                    ' Unlike the other branches this uses CStr rather than FormatString, so 12.5
                    ' shows as "12.5" and not in currency format.
                    txtHolidayGPPer.Text = CStr(gobjGlobalData.CurrentEmployee.HolidayGPPer)
                    txtHolPayCreditTaken.Text = "0.00"

                    txtHolCreditsAdjustment.Text = "0.00"

                    txtHolPayCreditsBalance.Text = System.Math.Round(mcolPayHolidays.Item(1).BFHolidayPayCreditsAccrued + mcolPayHolidays.Item(1).HolidayPayCreditsAccruedThisPeriod - mcolPayHolidays.Item(1).BFHolidayPayCreditsTaken - CDbl(txtHolPayCreditTaken.Text) + CDbl(txtHolCreditsAdjustment.Text) + mcolPayHolidays.Item(1).BFHolCreditsAdjustment, 2, MidpointRounding.AwayFromZero)

                Else
                    txtHolidayGPPer.Text = FormatString(gobjGlobalData.CurrentEmployee.HolidayGPPer, mstr_CURRENCY_FORMAT)

                    txtHolPayCreditTaken.Text = "0.00"
                    txtHolCreditsAdjustment.Text = "0.00"
                    ' Pay status 3 falls back to the employee's carried-forward totals, the same
                    ' formula as when there are no holiday rows.
                    If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                        txtHolPayCreditsBalance.Text = System.Math.Round(gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued - gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken + gobjGlobalData.CurrentEmployee.CFHolidayCreditsAdjustment, 2, MidpointRounding.AwayFromZero)
                    Else
                        ' An FKPay of 0 takes every brought-forward and adjustment figure from the
                        ' holiday row. Otherwise the brought-forward figures come from the
                        ' employee, and only this period's taken and accrued values come from the
                        ' row.
                        If mcolPayHolidays.Item(1).FKPay = 0 Then
                            'Correct for employee/ full pay period CF holiday
                            'Note that HolidayPayCreditsTaken will be negative
                            txtHolPayCreditsBalance.Text = System.Math.Round(mcolPayHolidays.Item(1).BFHolidayPayCreditsAccrued - mcolPayHolidays.Item(1).BFHolidayPayCreditsTaken + mcolPayHolidays.Item(1).BFHolCreditsAdjustment + mcolPayHolidays.Item(1).HolidayCreditsAdjustment + mcolPayHolidays.Item(1).HolidayPayCreditsTaken + mcolPayHolidays.Item(1).HolidayPayCreditsAccruedThisPeriod, 2, MidpointRounding.AwayFromZero)


                        Else
                            'mcolPayHolidays.Item(1).HolidayPayCreditsTaken will be negative
                            txtHolPayCreditsBalance.Text = System.Math.Round(gobjGlobalData.CurrentEmployee.BFHolidayCreditsAccrued - gobjGlobalData.CurrentEmployee.BFHolidayCreditsTaken + gobjGlobalData.CurrentEmployee.BFHolidayCreditsAdjustment + mcolPayHolidays.Item(1).HolidayPayCreditsTaken + mcolPayHolidays.Item(1).HolidayPayCreditsAccruedThisPeriod, 2, MidpointRounding.AwayFromZero)
                        End If
                    End If
                End If
            Else
                ' An employee with no holiday GP percentage and no carried-forward accrual shows
                ' zero in every holiday box.
                txtHolidayGPPer.Text = "0.00"

                txtHolPayCreditTaken.Text = "0.00"
                txtHolCreditsAdjustment.Text = "0.00"
                txtHolPayCreditsBalance.Text = "0.00"
            End If
        End If
        ' These implicitly convert the text just written to numbers, so they hold the values as
        ' displayed. Every branch above writes numeric text.
        mdblHolidayGPPer = txtHolidayGPPer.Text
        mdblHolCreditsAdjustment = txtHolCreditsAdjustment.Text
        mdblHolPayCreditTaken = txtHolPayCreditTaken.Text
        mdblHolPayCreditsBalance = txtHolPayCreditsBalance.Text

        'bring the kits forward values on change of absence type combo
        Select Case cboAbsences.Text
            ' The list is chosen by absence type: adoption reads mcolPaySAPs and maternity reads
            ' mcolPaySMPs.
            Case mstr_ABSENCE_ADOPTION, mstr_ABSENCE_MATERNITY
                ' If the list for the chosen absence type (adoption or maternity) is empty, KIT
                ' days reset to 0. Otherwise the most recent row (the last item) supplies
                ' the brought-forward value.
                If (cboAbsences.Text = mstr_ABSENCE_ADOPTION And mcolPaySAPs.Count = 0) Or (cboAbsences.Text <> mstr_ABSENCE_ADOPTION And mcolPaySMPs.Count = 0) Then
                    txtBFKITDays.Text = "0"
                Else
                    If cboAbsences.Text = mstr_ABSENCE_ADOPTION Then
                        txtBFKITDays.Text = CStr(mcolPaySAPs.Item(mcolPaySAPs.Count).BFKITDays)
                    Else
                        txtBFKITDays.Text = CStr(mcolPaySMPs.Item(mcolPaySMPs.Count).BFKITDays)
                    End If
                End If
            ' For shared parental leave, KIT days always start at 0. Only split days are brought
            ' forward, from the last row of mcolPaySharedPLs.
            Case mstr_ABSENCE_SHARED_PARENTAL_LEAVE

                If mcolPaySharedPLs.Count = 0 Then
                    txtBFKITDays.Text = "0"
                    txtBFSplitDays.Text = "0"
                Else
                    txtBFKITDays.Text = "0"
                    txtBFSplitDays.Text = CStr(mcolPaySharedPLs.Item(mcolPaySharedPLs.Count).BFSplitDaysTaken)
                End If

            Case Else
                'all other types of absence reset to 0

                txtBFKITDays.Text = "0"
                txtBFSplitDays.Text = "0"
        End Select

        'set up current days = 0
        txtThisPeriodKITDays.Text = "0"
        txtThisPeriodSplitDays.Text = "0"


        If cboAddDepartment.Items.Count > 0 Then
            cboAddDepartment.SelectedIndex = 0
        End If

        If cboGLCodeAddition.Items.Count > 0 Then
            cboGLCodeAddition.SelectedIndex = 0
        End If
        Populated = vblnPopulated
        Exit Function
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetDefaultValues"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

	''' <summary>
	''' Ticks the qualifying-day checkboxes from the employee's SSPQualifyingDays, where bit n
	''' matches chkQualifyingDays(n). Unlike SetDefaultValues, it always leaves Populated True when
	''' it finishes without error.
	''' </summary>
	Private Function SetDefaultQualifyingDays() As Boolean

        On Error GoTo ErrorHandler


        Dim vintLoop As Integer

        Dim vintQualifyingDays As Integer

        Populated = False

        ' A zero value ticks indexes 1 to 5 and clears 0 and 6. The Else branch below then stores
        ' 62 (2+4+8+16+32, bits 1 to 5) back on the employee.
        If gobjGlobalData.CurrentEmployee.SSPQualifyingDays = 0 Then
            chkQualifyingDays(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            chkQualifyingDays(1).CheckState = System.Windows.Forms.CheckState.Checked ' Monday
            chkQualifyingDays(2).CheckState = System.Windows.Forms.CheckState.Checked ' Tuesday
            chkQualifyingDays(3).CheckState = System.Windows.Forms.CheckState.Checked ' Wednesday
            chkQualifyingDays(4).CheckState = System.Windows.Forms.CheckState.Checked ' Thursday
            chkQualifyingDays(5).CheckState = System.Windows.Forms.CheckState.Checked ' Friday
            chkQualifyingDays(6).CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        vintQualifyingDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays

        If vintQualifyingDays > 0 Then

            ' Each step checks the highest remaining power of two. For 62: 64 > 62, so box 6 is
            ' cleared; then 32, 16, 8, 4 and 2 are subtracted in turn, ticking boxes 5 to 1 and
            ' leaving 0; 0 < 1 clears box 0.
            For vintLoop = 6 To 0 Step -1
                ' Note: Loop Backwards.
                If vintQualifyingDays >= 2 ^ vintLoop Then
                    ' Now set the checkbox.
                    chkQualifyingDays(vintLoop).CheckState = System.Windows.Forms.CheckState.Checked

                    ' Deduct to continue process.
                    vintQualifyingDays = vintQualifyingDays - 2 ^ vintLoop
                Else
                    ' Boxes whose bit is absent are cleared explicitly, so ticks left from an
                    ' earlier employee do not remain.
                    chkQualifyingDays(vintLoop).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            Next

        Else
            ' Mon, Tues, Wed, Thur & Fri - as before.
            gobjGlobalData.CurrentEmployee.SSPQualifyingDays = 62

        End If
        ' Populated is set True even if it was False before the call.
        Populated = True
        Exit Function
ErrorHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetDefaultQualifyingDays"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
