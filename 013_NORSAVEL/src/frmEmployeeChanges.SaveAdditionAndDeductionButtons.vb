' Handles saving, editing and deleting an employee's additions and deductions on the employee
' changes form, keeping the in-memory collections, the list views and the edit-line controls in
' step. Choosing a company addition or deduction loads its master record through gobjVELRERIX and
' copies its flags and rate into the edit line. Saving copies the edit line into an
' mcolEmployeeAdditions entry and then rebuilds the combo, the list view and the edit line in that
' order. Each handler sets the Dirty flags, which mark the form as changed and must stay set.
' Errors jump to ErrLine, where a source of NORSAVEL is renamed to the method before the error is
' shown or raised again.
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    'Deductions variables

    'for Addition

    'for Deduction

    'Shared

    Private Sub cmdSaveAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAddition.Click
        Dim objItemData As DataItem
        Dim lngListIndex As Integer
        Dim objEmployeeAddition As clsEmployeeAdditionDeduction

        On Error GoTo ErrLine
        ' Nothing is written unless validation passes. Even an edit that only changes the rate per
        ' hour saves the pay rate onto the current employee first, formatted to four decimal
        ' places.
        If ValidateAdditionsandDeductions(True) Then
            gobjGlobalData.CurrentEmployee.PayRate = FormatString(Me.txtRatePerHour.Text, "###################0.0000")
            ' Insert mode adds a new collection entry. Any other mode overwrites the entry that
            ' matches the list view selection.
            If ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert Then

                If cboAdditionDescription.SelectedIndex >= 0 Then
                    ' Add returns the new entry, so the With block below fills it in place. An
                    ' entry added here stays in the collection even if a later conversion fails
                    ' and control jumps to ErrLine.
                    objEmployeeAddition = mcolEmployeeAdditions.Add("")
                    With objEmployeeAddition
                        ' The key -1 marks the row as not yet stored. The delete handler below
                        ' relies on the same marker, skipping -1 rows when it records deleted
                        ' keys.
                        .PKEmployeeAdditionDeduction = -1
                        If cboAdditionDescription.SelectedIndex >= 0 Then
                            objItemData = cboAdditionDescription.Items.Item(cboAdditionDescription.SelectedIndex)
                            .FKAdditionDeduction = objItemData.ID
                        Else
                            .FKAdditionDeduction = -1
                        End If

                        .FKEmployee = -1
                        ' The payment method and bank account come from the global values, which
                        ' the add-new and edit-line methods reset when needed.
                        .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                        .FKBankAccount = gobjGlobalData.FKBankAccount
                        ' The row counts as hours-based when either the rate or the factor is
                        ' above zero. CDbl raises an error on blank or non-numeric text, and the
                        ' handler reports it.
                        If CDbl(txtAdditionRateHours.Text) > 0 Or CDbl(txtAdditionRateFactor.Text) > 0 Then
                            .Hours = True
                        Else
                            .Hours = False
                        End If

                        If Trim(txtAdditionAmount.Text) = "" Then
                            .Value = 0
                        Else
                            .Value = CDbl(txtAdditionAmount.Text)
                        End If

                        'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentCompany.calculationtype. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If gobjGlobalData.CurrentCompany.calculationtype = 2 Then
                            If chkUmbrellaExp.CheckState = 1 Then
                                .UmbrellaExp = True
                            Else
                                .UmbrellaExp = False
                            End If
                        Else
                            If chkCISDedn.CheckState = 1 Then
                                .CISDedn = True
                            Else
                                .CISDedn = False
                            End If
                        End If
                        If cboCustomerCode.SelectedIndex >= 0 Then
                            objItemData = cboCustomerCode.Items.Item(cboCustomerCode.SelectedIndex)
                            .FKCustomer = objItemData.ID
                        Else
                            ' With no customer chosen, the row stores the form's "none" customer
                            ' key rather than -1.
                            .FKCustomer = mlngPKCustomerNone
                        End If

                        If cboCustomerCode.SelectedIndex >= 0 Then
                            objItemData = cboBillingRateCode.Items.Item(cboBillingRateCode.SelectedIndex)
                            .FKBillingRate = objItemData.ID
                        Else
                            .FKBillingRate = mlngPKBillingRateNone
                        End If
                        .PayandBillRef = txtPayandBillRef.Text
                        .LoanAmount = 0
                        .BFLoanAmount = 0
                        .LoanDeduction = 0
                        .BFLoanDeduction = 0
                        ' Loan fields start at zero, and the start date is set to the OLE
                        ' automation zero date as an empty value.
                        .RBStartDate = Date.FromOADate(0)
                        ' The rate is copied only when the variable box is ticked, because only
                        ' then can the rate box be edited.
                        If chkVar.CheckState = 1 Then
                            .Rate = txtAdditionRateHours.Text
                        End If

                        If cboAddDepartment.SelectedIndex >= 0 Then
                            objItemData = cboAddDepartment.Items.Item(cboAddDepartment.SelectedIndex)
                            .FKDepartment = objItemData.ID
                        Else
                            .FKDepartment = -1
                        End If

                        If cboGLCodeAddition.SelectedIndex >= 0 Then
                            objItemData = cboGLCodeAddition.Items.Item(cboGLCodeAddition.SelectedIndex)
                            .FKGeneralLedger = objItemData.ID
                        Else
                            .FKGeneralLedger = -1
                        End If
                    End With
                Else
                    Call DisplayValidationMessage("An Addition must be selected")
                End If
            Else
                ' The row to update is found in this order: the selected list item, then the
                ' focused item, then the first row. The collection index is one higher than the
                ' zero-based list view index, so for example list item 2 maps to collection entry
                ' 3.
                If lvwAddition.SelectedItems.Count > 0 Then
                    lngListIndex = lvwAddition.SelectedItems.Item(0).Index + 1
                Else
                    If lvwAddition.FocusedItem Is Nothing Then
                        lngListIndex = 1
                    Else
                        lngListIndex = lvwAddition.FocusedItem.Index + 1
                    End If
                End If
                objEmployeeAddition = mcolEmployeeAdditions.Item(lngListIndex)
                With objEmployeeAddition
                    ' In update mode the description is read straight from the combo without
                    ' checking for -1. Hours, payment method, bank account and loan fields are
                    ' left as they were.
                    objItemData = cboAdditionDescription.Items.Item(cboAdditionDescription.SelectedIndex)
                    .FKAdditionDeduction = objItemData.ID
                    If Trim(txtAdditionAmount.Text) = "" Then
                        .Value = 0
                    Else
                        .Value = CDbl(txtAdditionAmount.Text)
                    End If

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        objItemData = cboCustomerCode.Items.Item(cboCustomerCode.SelectedIndex)
                        .FKCustomer = objItemData.ID
                    Else
                        .FKCustomer = mlngPKCustomerNone
                    End If

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        objItemData = cboBillingRateCode.Items.Item(cboBillingRateCode.SelectedIndex)
                        .FKBillingRate = objItemData.ID
                    Else
                        .FKBillingRate = mlngPKBillingRateNone
                    End If
                    .PayandBillRef = txtPayandBillRef.Text
                    If chkVar.CheckState = 1 Then
                        .Rate = txtAdditionRateHours.Text
                    End If

                    If cboAddDepartment.SelectedIndex >= 0 Then
                        objItemData = cboAddDepartment.Items.Item(cboAddDepartment.SelectedIndex)
                        .FKDepartment = objItemData.ID
                    Else
                        .FKDepartment = -1
                    End If

                    If cboGLCodeAddition.SelectedIndex >= 0 Then
                        objItemData = cboGLCodeAddition.Items.Item(cboGLCodeAddition.SelectedIndex)
                        .FKGeneralLedger = objItemData.ID
                    Else
                        .FKGeneralLedger = -1
                    End If
                End With
            End If
            ' Refreshing runs in this order: the description combo is filled again, the list view
            ' is rebuilt from the collection, and then the edit line is reloaded from the current
            ' row.
            PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgAdditions, mlngPKCompany, cboAdditionDescription)

            'update listview
            PopulateAdditionListView()

            PopulateCurrentAddition()
            ' Clearing DirtyAddition ends the edit of this row. Dirty and DirtyPayRelatedData stay
            ' set, so the employee as a whole is still marked for saving.
            DirtyAddition = False
            EnableListViewButtons()
            EnableControls(qgFormStateEnum.qgFormStateModification)
            lvwAddition.Focus()
            Dirty = True
            DirtyPayRelatedData = True
        End If

        Exit Sub
ErrLine:
        With Err
            ' The source is renamed only for errors raised within NORSAVEL. Errors from other
            ' components keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdSaveAddition_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Populated blocks this handler while the form fills its controls, so filling a combo from
    ''' code does not reload or resync the edit line.
    ''' </summary>
    Private Sub cboAdditionDescription_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdditionDescription.SelectedIndexChanged

        Dim objItemData As DataItem
        Dim objListItem As System.Windows.Forms.ListViewItem

        On Error GoTo ErrLine
        If Populated Then
            ' In insert mode a new choice fills the edit line with the company defaults for that
            ' addition. In other modes the list view focus moves to the row at the same position
            ' as the combo.
            If ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert Then
                'populate an edit line if new record is selected
                Call PopulateEditLineForCompanyAddition()

            Else

                If lvwAddition.Items.Count > 0 Then
                    If cboAdditionDescription.SelectedIndex >= 0 Then
                        ' The combo position is used as a list view row index, which assumes that
                        ' both lists are in the same order. When the combo index is past the last
                        ' row, the edit line is simply reloaded.
                        If cboAdditionDescription.SelectedIndex <= lvwAddition.Items.Count - 1 Then
                            lvwAddition.SelectedItems.Clear()
                            objListItem = lvwAddition.Items.Item(cboAdditionDescription.SelectedIndex)

                            lvwAddition.FocusedItem = objListItem

                            Call PopulateCurrentAddition()
                        Else
                            Call PopulateCurrentAddition()

                        End If
                    End If
                Else
                    ' When the list view is empty there is no row to show, so the edit line is
                    ' cleared.
                    Call ClearEditLineAddition()
                End If
            End If
        End If

        Exit Sub
ErrLine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                ' The source name given here differs from the handler's own name.
                .Source = "frmEmployeeChanges.cboAdditionDescription_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' The function fills the deduction edit line from the company deduction chosen in
    ''' cboDeductionDescription. It sets the dirty flags before the Populated check, so even a call
    ''' made while the form is filling marks the form as changed.
    ''' </summary>
    Private Function PopulateEditLineForCompanyDeduction() As Boolean

        On Error GoTo ErrLine

        Dim objItemData As DataItem
        Dim lngCurrentDeduction As Integer
        Dim objDeductions As clsAdditionDeductions
        Dim objDeduction As clsAdditionDeduction
        Dim lngPKPaymentMethod As Integer
        Dim lngPKBankAccount As Integer
        Dim objPaymentMethod As clsLUPaymentMethods

        Me.Dirty = True
        Me.DirtyDeduction = True
        If Populated Then

            If cboDeductionDescription.SelectedIndex >= 0 Then
                objItemData = cboDeductionDescription.Items.Item(cboDeductionDescription.SelectedIndex)
                lngCurrentDeduction = objItemData.ID
                objDeductions = New clsAdditionDeductions
                ' The chosen ID is used to fetch the AdditionDeduction entity into a new
                ' collection, and its first item is read. When the fetch returns False, the edit
                ' line is left as it was.
                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lngCurrentDeduction, objDeductions) Then
                    objDeduction = objDeductions.Item(1)

                    With objDeduction

                        ' Each tick box mirrors one Boolean flag on the master deduction record:
                        ' tax, NI, pension, holiday and holiday credits.
                        If .Tax Then
                            chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        If .NIC Then
                            chkDeductionNi.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            chkDeductionNi.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        If .Pension Then
                            chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        If .Holiday Then
                            chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        If .HolidayCredits Then
                            chkDeductionHolCredits.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            chkDeductionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        txtDeductionStartingAmount.Text = "0.00"
                        ' The mask is removed before the text is blanked and then put back, so the
                        ' start-date box ends up empty under the current date mask.
                        mecStartDate.Mask = ""
                        mecStartDate.Text = ""
                        mecStartDate.Mask = DateMask()
                        txtDeductionAmount.Text = "0.00"
                        ' The BACS flag is kept on the form because the bank details depend on it.
                        BACSDeduction = .BACSDeduction

                        If Not BACSDeduction Then
                            'If the payment method is not BACS then set it to the default value
                            'for the payroll system (cash or cheque)

                            objPaymentMethod = New clsLUPaymentMethods
                            Call SelectLUPaymentMethodRecords(objPaymentMethod)
                            ' For a non-BACS deduction, the payment method key comes from the
                            ' lookup row named "N/A", and the bank account is reset to the blank
                            ' account key.
                            Call IdentifyLUPaymentMethodRecord("N/A", objPaymentMethod, lngPKPaymentMethod)
                            gobjGlobalData.FKLUPaymentMethod = lngPKPaymentMethod

                            Call ReturnBlankFKBankAccount(lngPKBankAccount)
                            gobjGlobalData.FKBankAccount = lngPKBankAccount
                        End If

                        ' EnableBankDetails runs after BACSDeduction is set, whatever its value,
                        ' so the bank controls match the deduction just loaded.
                        EnableBankDetails()
                    End With
                End If
                objDeductions = Nothing
                objDeduction = Nothing
            End If
        End If

        Exit Function
ErrLine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateEditLineForCompanyDeduction"
            End If
            DisplayErrorMessage(Err)
        End With
    End Function

    ''' <summary>
    ''' The function fills the addition edit line from the company addition chosen in
    ''' cboAdditionDescription. It copies the flags, works out the rate shown for hours and the
    ''' factor, and for job costing selects the matching department and ledger code.
    ''' </summary>
    Private Function PopulateEditLineForCompanyAddition() As Boolean

        Dim lngCurrentAddition As Integer
        Dim objAdditions As clsAdditionDeductions
        Dim objAddition As clsAdditionDeduction
        Dim blnShowHours As Boolean
        Dim dblPayrate As Double
        Dim objItemData As DataItem

        On Error GoTo ErrLine
        Me.Dirty = True
        Me.DirtyAddition = True

        If cboAdditionDescription.SelectedIndex >= 0 Then
            objItemData = cboAdditionDescription.Items.Item(cboAdditionDescription.SelectedIndex)
            lngCurrentAddition = objItemData.ID
            objAdditions = New clsAdditionDeductions
            ' The master addition is fetched into a new collection and item 1 is used. When the
            ' fetch fails, no controls change apart from the dirty flags set above.
            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lngCurrentAddition, objAdditions) Then
                objAddition = objAdditions.Item(1)

                With objAddition

                    If .Tax Then
                        chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .NIC Then
                        chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .Pension Then
                        chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .GrossUp Then
                        chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .Holiday Then
                        chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .HolidayCredits Then
                        chkAdditionHolCredits.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkAdditionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentCompany.calculationtype. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If gobjGlobalData.CurrentCompany.calculationtype = 2 Then
                        If .UmbrellaExp Then
                            Me.chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            Me.chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    Else
                        If .CISDedn Then
                            Me.chkCISDedn.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            Me.chkCISDedn.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    End If
                    ' blnShowHours stays True unless a salaried employee has no pay rate for a
                    ' multiplier addition.
                    blnShowHours = True

                    ' A fixed optional rate on the master record takes priority. Otherwise the
                    ' employee's rate per hour is used as the base rate, through implicit
                    ' string-to-number conversion.
                    If .OptionalRate > 0 Then
                        txtAdditionRateHours.Text = FormatString(.OptionalRate, "###################0.0000")
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentEmployee.Salaried. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If gobjGlobalData.CurrentEmployee.Salaried Then

                            ' For a salaried employee with a multiplier of zero, the base rate is
                            ' zero and the rate per hour is not needed.
                            If .Multiplier = 0 Then
                                dblPayrate = 0
                            Else
                                ' A multiplier with a zero pay rate cannot be worked out. The user
                                ' is warned and the edit line goes back to the current row, or is
                                ' cleared when no additions exist, so the new choice is dropped.
                                If txtRatePerHour.Text = 0 Then
                                    blnShowHours = False
                                    Call DisplayValidationMessage("Addition could not be added because pay rate needs to be specified. ")
                                    If mcolEmployeeAdditions.Count > 0 Then
                                        PopulateCurrentAddition()
                                    Else
                                        ClearEditLineAddition()
                                        cboAdditionDescription.Focus()
                                    End If
                                    dblPayrate = 0
                                Else
                                    dblPayrate = txtRatePerHour.Text
                                End If
                            End If
                        Else
                            dblPayrate = txtRatePerHour.Text
                        End If

                    End If

                    ' The variable flag decides whether the user may type a rate. The back colour
                    ' changes together with ReadOnly so that an editable box looks different from
                    ' a locked one.
                    If .Var Then
                        chkVar.CheckState = System.Windows.Forms.CheckState.Checked
                        txtAdditionRateHours.ReadOnly = False
                        txtAdditionRateHours.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                    Else
                        chkVar.CheckState = System.Windows.Forms.CheckState.Unchecked
                        txtAdditionRateHours.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                        txtAdditionRateHours.ReadOnly = True
                    End If

                    If blnShowHours Then

                        'UPGRADE_WARNING: Couldn't resolve default property of object .Multiplier. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtAdditionRateFactor.Text = FormatString(.Multiplier, "#0.0000")

                        txtAdditionAmount.Text = "0.00"
                        txtAdditionRateHours.Text = FormatString(.OptionalRate, "###################0.0000")

                        ' Worked example: the optional rate is 0, the factor is 1.5 and the rate
                        ' per hour is 12.5. The factor box shows "1.5000", and the rate box is
                        ' first set to "0.0000" and then replaced with "12.5000". With an optional
                        ' rate of 8, the rate box keeps "8.0000".
                        If txtAdditionRateFactor.Text > 0 And txtAdditionRateHours.Text = 0 Then
                            dblPayrate = FormatString(dblPayrate, "###################0.0000")
                            'This keeps the same format as the salary as loan Interst are pulled out as an addition
                            'and calculation is out different
                            'UPGRADE_WARNING: Couldn't resolve default property of object dblPayrate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtAdditionRateHours.Text = FormatString(dblPayrate, "###################0.0000")
                        End If

                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.costing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                        ' The department and ledger combos are set only under job costing and only
                        ' when they have entries. Each is moved to the entry whose item data
                        ' matches the master record's key.
                        If cboAddDepartment.Items.Count > 0 Then
                            cboAddDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboAddDepartment, .FKDepartment)
                        End If
                        If cboGLCodeAddition.Items.Count > 0 Then
                            cboGLCodeAddition.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCodeAddition, .FKGeneralLedger)
                        End If
                    End If

                End With
            End If
            objAdditions = Nothing
            objAddition = Nothing
        End If

        Exit Function
ErrLine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateEditLineForCompanyAddition"
            End If
            DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' The handler switches the deduction tab into insert mode and prepares a blank edit line with
    ''' default payment details.
    ''' </summary>
    Private Sub cmdAddNewDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewDeduction.Click
        Dim lngPKBankAccount As Integer
        Dim objPaymentMethod As clsLUPaymentMethods
        Dim lngPKPaymentMethod As Integer

        On Error GoTo ErrLine

        'New Deduction switch over modes
        mblnEmployeeLockedMessage = False

        ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert

        ' The employees-for-company recordset is loaded only once and then kept in
        ' mrstEmployeesForCompanys for later calls.
        If mrstEmployeesForCompanys Is Nothing Then
            Call gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(mlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, mrstEmployeesForCompanys, VELRERIX.clsQTACBL.qgEmployeesForCompanySelectOptions.qgEmployeesForCompanySelectAll)
        End If
        ' An employee in update mode with no records in that recordset and no deductions is turned
        ' into an insert. The cached employee objects are dropped and every child collection is
        ' replaced with an empty one.
        If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate And mrstEmployeesForCompanys.RecordCount = 0 And lvwDeduction.Items.Count = 0 Then

            'As the employee display the employee is lock with no PAY records we want to enable edit function so
            'that the user can use edit function to new this to be and editable employee
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert

            mobjBankAccount = Nothing
            mobjEmployee = Nothing
            mobjEmployeeBF = Nothing

            mcolEmployeeAdditions = New clsEmployeeAdditionDeductions
            mcolEmployeeBFNIs = New clsEmployeeBFNIs
            mcolEmployeeDeductions = New clsEmployeeAdditionDeductions
            mcolEmployeePensionFunds = New clsEmployeePensionFunds
            mcolTaxCredits = New clsTaxCredits
            mcolEmployeeAEOs = New clsEmployeeAEOs

            'Reset New tabs to be blank (with out populating)
            Call EnableDeductionControls(qgFormStateEnum.qgFormStateModification)
        End If

        ' The combo is cleared before it is filled again, so the company deductions are not added
        ' twice.
        cboDeductionDescription.Items.Clear()
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgDeductions, mlngPKCompany, cboDeductionDescription)
        Call ClearEditLineDeduction()

        ' A new deduction starts with the blank bank account and the "N/A" payment method. If a
        ' BACS deduction is chosen, the selection handler can change these.
        ReturnBlankFKBankAccount(lngPKBankAccount)
        gobjGlobalData.FKBankAccount = lngPKBankAccount

        objPaymentMethod = New clsLUPaymentMethods
        Call SelectLUPaymentMethodRecords(objPaymentMethod)
        Call IdentifyLUPaymentMethodRecord("N/A", objPaymentMethod, lngPKPaymentMethod)
        gobjGlobalData.FKLUPaymentMethod = lngPKPaymentMethod

        Me.Dirty = True
        Me.DirtyDeduction = True

        cboDeductionDescription.Focus()

        Exit Sub
ErrLine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdAddNewDeduction_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' The handler removes the selected deduction from the collection, or the first one when
    ''' nothing is selected, and records its stored key so the row can be deleted later.
    ''' </summary>
    Private Sub cmdDeleteDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteDeduction.Click
        Dim lngCurrentIndex As Integer
        Dim lngPK As Integer

        On Error GoTo ErrLine

        If lvwDeduction.Items.Count > 0 Then
            If lvwDeduction.SelectedItems.Count > 0 Then
                lngCurrentIndex = lvwDeduction.SelectedItems.Item(0).Index + 1
                ' The stored key is held in the Tag of the second column of the list item.
                lngPK = lvwDeduction.SelectedItems.Item(0).SubItems(1).Tag
            Else
                lngCurrentIndex = 1
                lngPK = lvwDeduction.Items.Item(0).SubItems(1).Tag
            End If

            'Add the deduction pk to the collection of deleted addtion->deduction
            'starting amounts
            If lngPK <> -1 Then
                mcolDeletedDeductions.Add(lngPK)
            End If

            ' Collection entries are one higher than list view indices, so deleting list item 0
            ' removes collection entry 1.
            mcolEmployeeDeductions.Remove(lngCurrentIndex)
            Call PopulateDeductionListView()

            ' Populated is cleared while the edit line is emptied, so handlers guarded by it do
            ' nothing during the clear, and it is set again before the current row is loaded.
            Populated = False
            Call ClearEditLineDeduction()
            Populated = True

            Call PopulateCurrentDeduction()
            DirtyDeduction = False

            'disable Cancel & Delete button
            Call EnableListViewButtons()
            Me.Dirty = True
            Me.DirtyPayRelatedData = True

        Else
            DisplayWarningMessage("There are no items to delete.")
        End If

        Exit Sub
ErrLine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdDeleteDeduction_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Undo throws away unsaved edit-line changes by reloading the current deduction, or by
    ''' clearing the line when no deductions remain.
    ''' </summary>
    Private Sub cmdUndoDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoDeduction.Click

        On Error GoTo ErrLine

        'Handles no records
        If mcolEmployeeDeductions.Count > 0 Then
            PopulateCurrentDeduction()
        Else
            ClearEditLineDeduction()
            cboDeductionDescription.Focus()
        End If
        DirtyDeduction = False
        EnableListViewButtons()
        lvwDeduction.Focus()
        ' Dirty is set rather than cleared, so the form still counts as changed after an undo.
        Me.Dirty = True

        Exit Sub
ErrLine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdUndoDeduction_Click"
            End If
            ' Unlike the other handlers, this one raises the error again to the caller with its
            ' source updated, instead of showing it.
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With
    End Sub
End Class
