' Drives which controls on the pay additions and deductions form are editable, display-only,
' enabled or visible, and checks addition and deduction entries before they are accepted.
' EnableControls is the main entry point. It applies form-state, holiday credit, bureau, umbrella,
' costing and auto-enrolment rules in sequence, and partway through it calls EnableTabs,
' EnableManualControls and EnableBankDetails. A later rule can overwrite what an earlier one set
' on the same control, so the order of the blocks decides the final state. Settings are read from
' gobjGlobalData and from company extension and lookup records fetched through gobjVELRERIX, and
' SetBankDetailstoBlank writes payment method and bank account keys back to gobjGlobalData.
Imports VB = Microsoft.VisualBasic
Imports VELRERIX
Imports NORSAVEL.modMain
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports NORSAVEL.modLinkedLookUpCode
Imports NORSAVEL.modLookUps
Imports NORSAVEL.My
Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets enabled, visible and edit/display styling across the form for the given form state. The
    ''' blocks run in order, so a later block overrides an earlier one for the same control. For
    ''' example, txtHolPayCreditTaken made editable by the QPay branch is reset to display when the
    ''' user is neither bureau nor specialist.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo ErrLabel
        Dim alngPayAdditionsCount As Integer
        Dim alngPayDeductionsCount As Integer
        Dim vblnCosting As Boolean
        Dim objCompanyExtension As clsCompanyExtensions

        ' Only the default and modification states are handled here. Any other state leaves
        ' cmdUndo and cmdClose as they were and still applies all the rules that follow.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdUndo.Enabled = False
                cmdClose.Enabled = True


                ShowControlColourTextBox(txtEmployee, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtBasicPay, qgControlTypeEnum.qgControlTypedisplay)

                ShowControlColourTextBox(txtPension, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtTotalDeductions, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtTotalPayments, qgControlTypeEnum.qgControlTypedisplay)


            Case qgFormStateEnum.qgFormStateModification
                ' Undo is offered only while at least one dirty flag is set, so the button greys
                ' out again once every flag is cleared.
                If DirtyAddition Or DirtyDeduction Or DirtyPay Or DirtyPension Or DirtyAbsence Or DirtyPay Or DirtyStudentLoan Then
                    cmdUndo.Enabled = True
                Else
                    cmdUndo.Enabled = False
                End If
                cmdClose.Enabled = True

        End Select

        ' Outside QPay user mode, every holiday credit field is read-only, the ASPP frame is
        ' hidden and releasing credits is disabled.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            ShowControlColourTextBox(txtHolidayTaken, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtHolPayCreditsBalance, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)
            fraASPPDetails.Visible = False
            chkReleaseHolCredits.Enabled = False
        Else
            ' Holiday pay credits become editable when the employee has a holiday GP percentage
            ' above zero, or when carried-forward credits accrued differ from credits taken after
            ' both are rounded to two places. Example: GPPer 0, accrued 12.5 and taken 8 differ,
            ' so credit taken and adjustment are editable and holiday taken is locked. With taken
            ' at 12.5 the values match, and the else branch makes holiday taken editable instead.
            If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 Or (gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0 And Math.Round(gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued, 2) <> Math.Round(gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken, 2)) Then
                ShowControlColourTextBox(txtHolidayTaken, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolPayCreditsBalance, qgControlTypeEnum.qgControlTypedisplay)
                chkReleaseHolCredits.Enabled = True
            Else
                ShowControlColourTextBox(txtHolidayTaken, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolPayCreditsBalance, qgControlTypeEnum.qgControlTypedisplay)
                chkReleaseHolCredits.Enabled = False
            End If
        End If


        ' Users who are neither bureau nor specialist can never edit the holiday credit fields,
        ' whatever the QPay branch above decided, because this block runs afterwards.
        If gobjGlobalData.Bureau = False And gobjGlobalData.Specialist = False Then
            lblHolidayGPPer.Enabled = False
            ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypedisplay)

            lblHolPayCreditTaken.Enabled = False
            ShowControlColourTextBox(txtHolPayCreditsBalance, qgControlTypeEnum.qgControlTypedisplay)

            lblHolPayCreditsRemaining.Enabled = False
            lblHolCreditsAdj.Enabled = False
            chkReleaseHolCredits.Enabled = False
        End If


        ' Tab, manual statutory pay and bank button rules are applied before the company-extension
        ' rules below, so those later rules can still lock holiday fields.
        Call EnableTabs(tabPayAdditionDeduction.SelectedIndex)
        Call EnableManualControls(True)
        Call EnableBankDetails()

        objCompanyExtension = New clsCompanyExtensions

        ' Only the first returned extension row, index 1, is read. If the lookup fails,
        ' vblnCosting keeps its default False, so the costing controls below end up disabled.
        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtension, "") = True Then
            If objCompanyExtension(1).Costings = 1 Then
                vblnCosting = True
            Else
                vblnCosting = False
            End If

            'CR0065 Add Umbrella Company Functionality - Hide Holidayy GPPer
            If objCompanyExtension(1).ShowRetainedHolidayPay = False And gobjGlobalData.CurrentConfiguration.UmbrellaCompany = True Then
                lblHolidayGPPer.Enabled = False
                ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)

                lblHolPayCreditTaken.Enabled = False
                ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolPayCreditsBalance, qgControlTypeEnum.qgControlTypedisplay)
                lblHolPayCreditsRemaining.Enabled = False
                lblHolCreditsAdj.Enabled = False
            End If
            'End code change

        Else
            ' With no extension record, an umbrella company gets the holiday fields locked
            ' unconditionally. This branch also locks txtHolPayCreditTaken, which the branch above
            ' leaves as it was.
            If gobjGlobalData.CurrentConfiguration.UmbrellaCompany = True Then
                lblHolidayGPPer.Enabled = False
                ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypedisplay)
                lblHolPayCreditTaken.Enabled = False
                ShowControlColourTextBox(txtHolPayCreditsBalance, qgControlTypeEnum.qgControlTypedisplay)
                lblHolPayCreditsRemaining.Enabled = False
                lblHolCreditsAdj.Enabled = False
            End If
        End If
        ' Customer code, billing rate and pay-and-bill reference are usable only when the company
        ' extension has Costings set to 1.
        If vblnCosting = True Then
            cboCustomerCode.Enabled = True
            cboBillingRateCode.Enabled = True
            txtPayandBillRef.Enabled = True
        Else
            cboCustomerCode.Enabled = False
            cboBillingRateCode.Enabled = False
            txtPayandBillRef.Enabled = False
        End If

        ' The department and GL code pickers for additions are visible only under job costing.
        ' This is independent of the extension Costings flag used above.
        If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
            cboAddDepartment.Visible = True
            lblDeptCosting.Visible = True
            cboGLCodeAddition.Visible = True
            lblAddGLCode.Visible = True
        Else
            cboAddDepartment.Visible = False
            lblDeptCosting.Visible = False
            cboGLCodeAddition.Visible = False
            lblAddGLCode.Visible = False
        End If

        ' The employee auto-enrolment value and its checkboxes become display-only only when all
        ' three conditions hold: the percentage box is unchecked, the fund text is exactly
        ' "(None)", and the current employee, not the user, is in QPay mode. Any other combination
        ' leaves them editable.
        If chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Unchecked And cboAEFundName.Text = "(None)" And gobjGlobalData.CurrentEmployee.QPayMode Then
            'Should be printed as Currency
            ShowControlColourTextBox(txtAEEmployeeValue, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkAEEmployeePercentage, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkSalaryExchange, qgControlTypeEnum.qgControlTypedisplay)
        Else
            'Should be printed as Currency
            ShowControlColourTextBox(txtAEEmployeeValue, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkAEEmployeePercentage, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkSalaryExchange, qgControlTypeEnum.qgControlTypeEdit)
        End If
        ' The same three-part rule applies to the employer contribution, driven by the employer
        ' percentage checkbox.
        If chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked And cboAEFundName.Text = "(None)" And gobjGlobalData.CurrentEmployee.QPayMode Then
            'Should be printed as Currency
            ShowControlColourTextBox(txtAEEmployerValue, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkAEEmployerPercentage, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkERNISavingIncluded, qgControlTypeEnum.qgControlTypedisplay)
        Else
            'Should be printed as Currency
            ShowControlColourTextBox(txtAEEmployerValue, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkAEEmployerPercentage, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkERNISavingIncluded, qgControlTypeEnum.qgControlTypeEdit)
        End If
        ' The same rule applies to employee AVC contributions, which have only their own
        ' percentage checkbox to lock.
        If chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked And cboAEFundName.Text = "(None)" And gobjGlobalData.CurrentEmployee.QPayMode Then
            'Should be printed as Currency
            ShowControlColourTextBox(txtEmployeeAVCValue, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkEeAVCPercentage, qgControlTypeEnum.qgControlTypedisplay)
        Else
            'Should be printed as Currency
            ShowControlColourTextBox(txtEmployeeAVCValue, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkEeAVCPercentage, qgControlTypeEnum.qgControlTypeEdit)
        End If

        Exit Sub
' The source is rewritten to this routine's name only when it still carries the project name. The
' error is then re-raised with its original number and description, so the caller's handler can
' see where it failed. The other handlers in this form follow the same pattern.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub EnableSalarySacrifice()
        On Error GoTo ErrLabel

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableSalarySacrifice"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Derives a basic pay figure by scaling the current employee's Salary by a factor chosen from
    ''' the pay frequency, subtracting the SSP total on the form, and formatting the result with the
    ''' currency format. Example for monthly pay: Salary 2000 and txtSSPTotal 150 give 1850. A
    ''' frequency not listed leaves the Double default of 0. There is no handler here, so a
    ''' non-numeric SSP total makes CDbl throw straight to the caller.
    ''' </summary>
    Public Function ReturnBasicPay(ByVal vlngPKEmployee As Integer) As Double
        Select Case ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, "")
            Case qgPayFrequencyEnum.qgPayWeekly

                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary / 12) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
            Case qgPayFrequencyEnum.qgPayFortnightly

                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary / 4) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
            Case qgPayFrequencyEnum.qgPayFourWeekly

                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary / 2) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
            Case qgPayFrequencyEnum.qgPayMonthly
                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
            ' Two-monthly and ten-monthly pay use the same unscaled salary as monthly pay.
            Case qgPayFrequencyEnum.qgPay2Monthly, qgPayFrequencyEnum.qgPay10Monthly
                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
            Case qgPayFrequencyEnum.qgPayQuarterly

                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary * 2) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
            Case qgPayFrequencyEnum.qgPayAnnually

                ReturnBasicPay = FormatString((gobjGlobalData.CurrentEmployee.Salary * 4) - CDbl(txtSSPTotal.Text), mstr_CURRENCY_FORMAT)
        End Select
    End Function

    ''' <summary>
    ''' Enables the bank details button only when BACSDeduction is set and the employee's payment
    ''' method lookup succeeds with method text of exactly "BACS". A failed lookup disables the
    ''' button. Returns True when it completes; errors are re-raised rather than returned as False.
    ''' </summary>
    Private Function EnableBankDetails() As Boolean

        On Error GoTo ErrLabel
        Dim objLUPayment As New clsLUPaymentMethods

        If gobjVELRERIX.TorteTecSelectEntity("LUPaymentMethod", gobjGlobalData.CurrentEmployee.FKLUPaymentMethod, objLUPayment) = True Then
            If BACSDeduction = True And objLUPayment(1).PaymentMethod = "BACS" Then
                cmdBankDetails.Enabled = True
            Else
                cmdBankDetails.Enabled = False
            End If
        Else
            cmdBankDetails.Enabled = False
        End If
        EnableBankDetails = True
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableBankDetails"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Resets the global payment method to the "N/A" lookup record and the global bank account to
    ''' the blank account key. The records are loaded first because IdentifyLUPaymentMethodRecord
    ''' receives that collection to find the "N/A" entry. Both keys are written to gobjGlobalData
    ''' only after all three helper calls have run.
    ''' </summary>
    Private Function SetBankDetailstoBlank() As Boolean
        On Error GoTo ErrLabel
        Dim objLUPaymentMethods As New clsLUPaymentMethods
        Dim vlngFKBankDetails As Integer
        Dim vlngFKLUPaymentMethod As Integer

        SelectLUPaymentMethodRecords(objLUPaymentMethods)
        ReturnBlankFKBankAccount(vlngFKBankDetails)
        IdentifyLUPaymentMethodRecord("N/A", objLUPaymentMethods, vlngFKLUPaymentMethod)

        gobjGlobalData.FKLUPaymentMethod = vlngFKLUPaymentMethod
        gobjGlobalData.FKBankAccount = vlngFKBankDetails
        SetBankDetailstoBlank = True
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.SetBankDetailstoBlank"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Checks an addition (vblnAddition True) or a deduction before it is saved. A description must
    ''' be selected, and the selected item's ID must not already be in the pay's list. On either
    ''' failure it shows a message and returns False.
    ''' </summary>
    Private Function ValidateAdditionsandDeductions(ByVal vblnAddition As Boolean) As Boolean
        On Error GoTo ErrLabel
        Dim vintIndex As Integer
        Dim blnOK As Boolean
        Dim blnCosting As Boolean
        Dim vintForeignKey As Integer
        Dim objListItem As DataItem
        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim objAdditionDeduction As clsAdditionDeductions
        Dim alngPayAdditions As Integer
        Dim vintFocusedItem As Integer
        Dim objCompanyExtension As clsCompanyExtensions


        blnOK = True

        If vblnAddition = True Then

            If cboAdditionDescription.SelectedIndex < 0 Then
                DisplayValidationMessage("An Addition must be selected")
                blnOK = False
                ValidateAdditionsandDeductions = False
                Exit Function
            End If

            If blnOK Then
                objCompanyExtension = New clsCompanyExtensions

                ' For additions, the duplicate check runs only when company costing is off. With
                ' Costings = 1, any selected addition is accepted. If the extension lookup fails,
                ' blnCosting stays False and the check runs.
                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtension, "") = True Then
                    If objCompanyExtension(1).Costings = 1 Then
                        blnCosting = True
                    Else
                        blnCosting = False
                    End If
                End If

                'And required fields have been completed correctly
                If blnCosting = False Then
                    objListItem = cboAdditionDescription.Items.Item(cboAdditionDescription.SelectedIndex)
                    vintForeignKey = objListItem.ID
                    alngPayAdditions = 0
                    ' alngPayAdditions tracks each row's position in the collection so it can be
                    ' compared with the list view's focused index, which relies on both being in
                    ' the same order. Each row also loads its AdditionDeduction record to read
                    ' Var.
                    For Each objPayAdditionDeduction In mcolPayAdditions.CollectionObj
                        objAdditionDeduction = New clsAdditionDeductions
                        gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeduction)
                        With objPayAdditionDeduction
                            ' When inserting, an existing row with the same AdditionDeduction key
                            ' counts as a duplicate unless that addition type has Var set, in
                            ' which case repeats are allowed.
                            If ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert Then
                                If .FKAdditionDeduction = vintForeignKey And objAdditionDeduction(1).Var = False Then
                                    blnOK = False
                                    Exit For
                                End If
                            Else
                                ' When editing, the row being edited is skipped by matching its
                                ' position to the focused index, and no focused item counts as row
                                ' 0. Example: with focused index 2, an ID of 5 found only at
                                ' position 2 passes, but ID 5 also at position 0 fails.
                                If lvwAddition.FocusedItem Is Nothing Then
                                    vintFocusedItem = 0
                                Else
                                    vintFocusedItem = lvwAddition.FocusedItem.Index
                                End If
                                If .FKAdditionDeduction = vintForeignKey And vintFocusedItem <> alngPayAdditions And objAdditionDeduction(1).Var = False Then
                                    blnOK = False
                                    Exit For
                                End If
                            End If
                        End With
                        alngPayAdditions = alngPayAdditions + 1
                    Next
                End If
            End If

            If blnOK = False Then
                DisplayValidationMessage("Addition already exists")
            End If
        Else

            ' Deductions always run the duplicate check, with no costing switch and no Var
            ' exemption.
            If cboDeductionDescription.SelectedIndex < 0 Then
                DisplayValidationMessage("A Deduction must be selected")
                ValidateAdditionsandDeductions = False
                Exit Function
            Else
                objListItem = cboDeductionDescription.Items.Item(cboDeductionDescription.SelectedIndex)
                vintForeignKey = objListItem.ID
            End If

            alngPayAdditions = 0
            For Each objPayAdditionDeduction In mcolPayDeductions.CollectionObj
                With objPayAdditionDeduction
                    If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then
                        If .FKAdditionDeduction = vintForeignKey Then
                            blnOK = False
                            Exit For
                        End If
                    Else
                        If lvwDeduction.FocusedItem Is Nothing Then
                            vintFocusedItem = 0
                        Else
                            vintFocusedItem = lvwDeduction.FocusedItem.Index
                        End If
                        If .FKAdditionDeduction = vintForeignKey And vintFocusedItem <> alngPayAdditions Then
                            blnOK = False
                            Exit For
                        End If
                    End If
                End With
                alngPayAdditions = alngPayAdditions + 1
            Next

            If blnOK = False Then
                DisplayValidationMessage("Deduction already exists")
            End If
        End If
        ' blnOK starts True, so an empty additions or deductions collection always validates.
        ValidateAdditionsandDeductions = blnOK

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.ValidateAdditionsandDeductions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Switches the SAP, SMP, SPP, SSP and SSP days totals, the SSP-from-days button and the basic
    ''' pay adjustment frame between edit and display styles together. EnableControls always passes
    ''' True.
    ''' </summary>
    Private Sub EnableManualControls(ByVal vblnEnable As Boolean)
        On Error GoTo ErrLabel
        If vblnEnable = True Then
            ShowControlColourTextBox(txtSAPTotal, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtSMPTotal, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtSPPTotal, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtSSPTotal, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtSSPDays, qgControlTypeEnum.qgControlTypeEdit)
            cmdCalculateSSPFromDays.Enabled = True
            fraBasicPayAdjustmment.Enabled = True
        Else
            ShowControlColourTextBox(txtSAPTotal, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtSMPTotal, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtSPPTotal, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtSSPTotal, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtSSPDays, qgControlTypeEnum.qgControlTypedisplay)
            cmdCalculateSSPFromDays.Enabled = False
            fraBasicPayAdjustmment.Enabled = False
        End If

        ' In QPay user mode, the pay-period totals frame is hidden, and the SSP days frame is
        ' hidden unless the absence combo shows the sick leave text; this routine never makes the
        ' SSP days frame visible again. The qualifying days frame is placed at twip positions
        ' converted to pixels, and it is made visible only in the non-QPay branch.
        If gobjGlobalData.CurrentUser.QPayMode Then
            fraTotalsForPayPeriod.Visible = False
            If cboAbsences.Text <> mstr_ABSENCE_SICK_LEAVE Then
                fraSSPDays.Visible = False
            End If
            fraQualifyingDays.Left = modGeneric.TwipsToPixelsXNET(600)
            fraQualifyingDays.Top = modGeneric.TwipsToPixelsYNET(3000)

        Else
            fraQualifyingDays.Left = modGeneric.TwipsToPixelsXNET(5300)
            fraQualifyingDays.Top = modGeneric.TwipsToPixelsYNET(2900)
            fraQualifyingDays.Visible = True
            fraTotalsForPayPeriod.Visible = True
        End If


        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableManualControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
End Class
