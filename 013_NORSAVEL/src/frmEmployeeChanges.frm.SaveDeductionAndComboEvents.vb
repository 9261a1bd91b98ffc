' Saves a deduction line from the edit controls into mcolEmployeeDeductions and reacts to the
' form's combo boxes, mostly by raising Dirty together with an area flag such as DirtyPayParam,
' DirtyPension or DirtyDeduction. The shared Populated flag gates most SelectedIndexChanged
' handlers so that filling controls from code does not mark the form changed. The NI code handler
' clears that flag while it resets the pension combos itself. The deduction combo sets the list
' view's focused row, which the save button then uses to pick the item it updates. Each handler
' relabels NORSAVEL errors with its own name before showing or re-raising them.
Imports VB = Microsoft.VisualBasic
Imports NORSAVEL.modTreeView
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modOutlook
Imports NORSAVEL.clsVariety
Imports System.Data.SqlClient
Imports NORSAVEL.modInsertFunctions
Imports BRASAVEL
Imports DORVAVO
Imports VELRERIX
Imports NORMEVEX
Imports GalneRen1718
Imports System.Collections.Generic
Imports GalneRen.Generic.Constants
Imports TelreNia1718
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when ValidateAdditionsandDeductions(False) passes. In insert mode a new item is
    ''' appended to mcolEmployeeDeductions and filled from the edit controls; in update mode the
    ''' item matching the list view row is overwritten. Afterwards the deduction combo, list view
    ''' and edit line are rebuilt and the deduction area is marked clean. The method itself only
    ''' sets properties on collection items. The form-level Dirty and DirtyPayRelatedData flags are
    ''' raised at the end whether or not validation passed.
    ''' </summary>
    Private Sub cmdSaveDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveDeduction.Click
        On Error GoTo cmdSaveDeduction_Click_Error

        Dim objItemData As DataItem
        Dim lngSelected As Integer
        Dim objEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction

        If ValidateAdditionsandDeductions(False) Then

            If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then

                'Insert
                If cboDeductionDescription.SelectedIndex >= 0 Then

                    ' Add returns the new member, which the With block below fills in; its own key
                    ' and FKEmployee start at -1, and the update path never changes either.
                    objEmployeeAdditionDeduction = mcolEmployeeDeductions.Add("")

                    With objEmployeeAdditionDeduction

                        .PKEmployeeAdditionDeduction = -1

                        If cboDeductionDescription.SelectedIndex >= 0 Then
                            objItemData = cboDeductionDescription.Items.Item(cboDeductionDescription.SelectedIndex)
                            .FKAdditionDeduction = objItemData.ID
                        Else
                            .FKAdditionDeduction = -1
                        End If


                        .FKEmployee = -1
                        .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                        .FKBankAccount = gobjGlobalData.FKBankAccount
                        .Hours = False
                        ' For a new line the amount box feeds both Value and LoanDeduction, the
                        ' starting amount feeds LoanAmount, and both brought-forward values start
                        ' at zero: amount 25 and starting amount 500 give Value 25, LoanDeduction
                        ' 25, LoanAmount 500, BFLoanAmount 0 and BFLoanDeduction 0.
                        .Value = CDbl(txtDeductionAmount.Text)

                        .LoanAmount = CDbl(txtDeductionStartingAmount.Text)
                        .BFLoanAmount = 0
                        .LoanDeduction = CDbl(txtDeductionAmount.Text)
                        .BFLoanDeduction = 0

                        ' A blank masked date equals DateEmpty() and is stored as
                        ' DateNotDefined(); any other text is assigned as entered.
                        If mecStartDate.Text = DateEmpty() Then
                            .RBStartDate = DateNotDefined()
                        Else
                            .RBStartDate = mecStartDate.Text
                        End If

                        .FKBankAccount = gobjGlobalData.FKBankAccount
                        .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                        ' With nothing chosen, the customer and billing rate fall back to the
                        ' form's mlngPKCustomerNone and mlngPKBillingRateNone keys rather than -1.
                        If cboCustomerCode.SelectedIndex >= 0 Then
                            objItemData = cboCustomerCode.Items.Item(cboCustomerCode.SelectedIndex)
                            .FKCustomer = objItemData.ID
                        Else
                            .FKCustomer = mlngPKCustomerNone
                        End If


                        If cboBillingRateCode.SelectedIndex >= 0 Then
                            objItemData = cboBillingRateCode.Items.Item(cboBillingRateCode.SelectedIndex)
                            .FKBillingRate = objItemData.ID
                        Else
                            .FKBillingRate = mlngPKBillingRateNone
                        End If


                        ' PayandBillRef is set only when inserting; the update path below leaves
                        ' an existing line's reference unchanged.
                        .PayandBillRef = txtPayandBillRef.Text


                    End With

                Else
                    ' This message does not leave the method. Control falls through to the
                    ' repopulation steps after the mode branches, and no item has been added.
                    DisplayValidationMessage("A Deduction must be selected")
                    ' If the data is not validated, then the grid selection should not change and the current details should not be saved

                End If

            Else

                ' UPDATE

                If lvwDeduction.SelectedItems.Count > 0 Then
                    ' List view indexes start at 0 and collection items at 1, so row 0 maps to
                    ' item 1. A selected row wins, then the focused row; with neither, item 1 is
                    ' updated.
                    lngSelected = lvwDeduction.SelectedItems.Item(0).Index + 1
                Else
                    If lvwDeduction.FocusedItem Is Nothing Then
                        lngSelected = 1

                    Else
                        lngSelected = lvwDeduction.FocusedItem.Index + 1
                    End If
                End If

                objEmployeeAdditionDeduction = mcolEmployeeDeductions.Item(lngSelected)

                With objEmployeeAdditionDeduction


                    ' No SelectedIndex check guards this read; an index of -1 would make
                    ' Items.Item throw, and the error handler below would display it.
                    objItemData = cboDeductionDescription.Items.Item(cboDeductionDescription.SelectedIndex)
                    .FKAdditionDeduction = objItemData.ID
                    .Value = CDbl(txtDeductionAmount.Text)

                    .LoanAmount = CDbl(txtDeductionStartingAmount.Text)
                    .LoanDeduction = CDbl(txtDeductionAmount.Text)
                    ' The brought-forward amount is recomputed from the new starting amount and
                    ' the line's existing BFLoanDeduction: a starting amount of 500 with
                    ' BFLoanDeduction 75 gives BFLoanAmount 425.
                    .BFLoanAmount = .LoanAmount - .BFLoanDeduction

                    If mecStartDate.Text = DateEmpty() Then
                        .RBStartDate = DateNotDefined()
                    Else
                        .RBStartDate = mecStartDate.Text
                    End If

                    .FKBankAccount = gobjGlobalData.FKBankAccount
                    .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        objItemData = cboCustomerCode.Items.Item(cboCustomerCode.SelectedIndex)
                        .FKCustomer = objItemData.ID
                    Else
                        .FKCustomer = mlngPKCustomerNone
                    End If


                    If cboBillingRateCode.SelectedIndex >= 0 Then
                        objItemData = cboBillingRateCode.Items.Item(cboBillingRateCode.SelectedIndex)
                        .FKBillingRate = objItemData.ID
                    Else
                        .FKBillingRate = mlngPKBillingRateNone
                    End If

                End With


            End If

            ' Both paths end here: the deduction combo is refilled for mlngPKCompany, the list
            ' view is rebuilt, and the edit line is reloaded before the dirty flag and button
            ' states are reset.
            PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgEntityAdditionDeduction, mlngPKCompany, cboDeductionDescription)
            PopulateDeductionListView()

            PopulateCurrentDeduction()

            ' Cleared only after the refills, because changing cboDeductionDescription can fire
            ' its TextChanged handler, which sets DirtyDeduction without checking Populated.
            DirtyDeduction = False

            EnableListViewButtons()

            EnableControls(qgFormStateEnum.qgFormStateModification)

        End If

        If lvwDeduction.Enabled Then
            lvwDeduction.Focus()
        End If

        ' These lie outside the validation check, so a failed validation still marks the form and
        ' its pay-related data as changed.
        Dirty = True
        DirtyPayRelatedData = True

        Exit Sub

' Only errors whose Source is NORSAVEL are relabelled with this method. This handler shows the
' error and does not re-raise it, unlike most handlers here.
cmdSaveDeduction_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdSaveDeduction_Click"
            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Only acts once Populated is set. In insert mode the edit line is filled from the chosen
    ''' company deduction. Otherwise the combo position is used directly as a list view row index:
    ''' combo index 2 with three rows focuses row 2 and reloads the edit line. An index past the
    ''' last row just reloads the edit line, a negative index does nothing, and an empty list clears
    ''' the edit line.
    ''' </summary>
    Private Sub cboDeductionDescription_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDeductionDescription.SelectedIndexChanged
        On Error GoTo cboDeductionDescription_Click_Error

        If Populated Then

            If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then

                PopulateEditLineForCompanyDeduction()

            Else


                If lvwDeduction.Items.Count > 0 Then

                    If cboDeductionDescription.SelectedIndex >= 0 Then

                        If cboDeductionDescription.SelectedIndex <= lvwDeduction.Items.Count - 1 Then

                            ' Clearing the selection leaves only the focused row, which
                            ' cmdSaveDeduction_Click falls back to when nothing is selected, so a
                            ' later save updates the row chosen here.
                            lvwDeduction.SelectedItems.Clear()

                            Dim objItemFound = lvwDeduction.Items.Item(cboDeductionDescription.SelectedIndex)

                            lvwDeduction.FocusedItem = objItemFound

                            PopulateCurrentDeduction()

                        Else

                            PopulateCurrentDeduction()

                        End If

                    End If

                Else

                    ClearEditLineDeduction()

                End If

            End If
        End If

        Exit Sub

cboDeductionDescription_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboDeductionDescription_SelectedIndexChanged"
            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when called; it marks the tax credit area and the
    ''' form as changed.
    ''' </summary>
    Private Sub cboTCType_Click()

        On Error GoTo cboTCType_Click_Error

        Dirty = True
        DirtyTaxCredit = True
        Exit Sub

cboTCType_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboTCType_Click"
            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Once Populated, the chosen employee's key becomes StartPKEmployee, and the employee and
    ''' benefit-in-kind list are reloaded. cboStaffNumber is then moved to the entry carrying the
    ''' same key, so both combos show one employee. frmMain is looked up by name among the open
    ''' forms.
    ''' </summary>
    Private Sub cboEmployee_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmployee.SelectedIndexChanged
        On Error GoTo cboEmployee_Click_Error

        Dim objItemData As DataItem
        Dim objmain As frmMain
        objmain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

        If Populated Then

            If cboEmployee.SelectedIndex >= 0 Then

                objItemData = cboEmployee.Items.Item(cboEmployee.SelectedIndex)

                StartPKEmployee = objItemData.ID
                PopulateCurrentEmployee()
                PopulateBenefitInKindListView()

                cboStaffNumber.SelectedIndex = GetListIndexFromItemDataCbo(cboStaffNumber, StartPKEmployee)

                ' Fault 10882 - Don't call clsTreeView methods when SuppressTreeView flag is on
                If gobjGlobalData.CurrentCompany.SuppressTreeView = True Then

                    ' Display employee name at title bar.
                    objmain.lblName.Text = (gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames & " - " & gobjGlobalData.CurrentEmployee.StaffNo)
                    ' Shown only when the company suppresses the tree view; the label reads
                    ' Surname , Forenames - StaffNo of gobjGlobalData.CurrentEmployee.
                    objmain.lblName.Visible = True
                End If

            End If
        End If
        objmain = Nothing

        Exit Sub

cboEmployee_Click_Error:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboEmployee_Click"
            End If

            ' Unlike the save button, this handler passes the error on to its caller after
            ' relabelling it.
            .Raise(Err.Number, .Source, Err.Description)

        End With
        Exit Sub

    End Sub

    ''' <summary>
    ''' This TextChanged handler marks the form changed even while Populated is off.
    ''' </summary>
    Private Sub cboAdditionDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdditionDescription.TextChanged

        Dirty = True
        DirtyAddition = True

    End Sub

    ''' <summary>
    ''' Calculation type changes raise both the pay parameter and pay rate flags; this TextChanged
    ''' version ignores Populated, while the SelectedIndexChanged one below checks it.
    ''' </summary>
    Private Sub cboCalculationType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCalculationType.TextChanged

        Dirty = True
        DirtyPayParam = True
        DirtyPayRate = True

    End Sub

    Private Sub cboCalculationType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCalculationType.SelectedIndexChanged
        If Populated Then

            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
        End If
    End Sub
    ''' <summary>
    ''' Ignores Populated, so refilling this combo from code, as cmdSaveDeduction_Click does, also
    ''' sets DirtyDeduction.
    ''' </summary>
    Private Sub cboDeductionDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDeductionDescription.TextChanged

        Dirty = True
        DirtyDeduction = True

    End Sub

    ''' <summary>
    ''' Department, division and location each feed DirtyPayParam; their TextChanged handlers ignore
    ''' Populated and their SelectedIndexChanged handlers honour it.
    ''' </summary>
    Private Sub cboDepartment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartment.TextChanged

        Dirty = True
        DirtyPayParam = True

    End Sub

    Private Sub cboDepartment_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        If Populated Then

            Dirty = True
            DirtyPayParam = True
        End If
    End Sub


    Private Sub cboDivision_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDivision.TextChanged

        Dirty = True
        DirtyPayParam = True

    End Sub

    Private Sub cboDivision_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDivision.SelectedIndexChanged
        If Populated Then

            Dirty = True
            DirtyPayParam = True
        End If
    End Sub

    Private Sub cboFundName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFundName.TextChanged

        ' cboFundName is a control array, and GetIndex tells which element raised the event. Dirty
        ' is raised always, DirtyPension only once Populated.
        Dim Index As Short = cboFundName.GetIndex(eventSender)

        If Populated Then

            DirtyPension = True

        End If

        Dirty = True

    End Sub

    ''' <summary>
    ''' Choosing a fund loads its record and prefills the employee and employer contribution boxes
    ''' for the same array index; choosing (None) first clears that slot.
    ''' </summary>
    Private Sub cboFundName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFundName.SelectedIndexChanged
        Dim Index As Short = cboFundName.GetIndex(eventSender)

        On Error GoTo cboFundName_Click_Error

        Dirty = True
        Dim lngPKPensionScheme As Integer
        Dim objItemData As DataItem

        If Populated Then
            DirtyPension = True
            Dim strtempValue As String
            Dim objPaysheme As clsPensionFunds
            Dim objPayscheme21 As VELRERIX.clsPensionFund


            ' The key in txtPKEmployeePensionFund is saved before ClearPensionFund and written
            ' back after it, so clearing the slot keeps the key of the fund link it held.
            If cboFundName.Item(Index).Text = "(None)" Then
                strtempValue = txtPKEmployeePensionFund(Index).Text

                ClearPensionFund(Index)

                txtPKEmployeePensionFund(Index).Text = strtempValue

                ' The index is compared with qgPensionFundType members to reset the populated flag
                ' of the main or the additional fund.
                If Index = qgPensionFundType.qgPensionFundTypeMain Then

                    mblnMainPensionPopulated = False

                ElseIf Index = qgPensionFundType.qgPensionFundTypeAdditional Then

                    mblnAdditionalPensionPopulated = False

                End If

            End If
            ' Element 0 also rebuilds its scheme type list and resets both scheme type combos to
            ' their first entry before the fund lookup.
            If Index = 0 Then


                PopulatePensionSchemeType(cboSchemeType.Item(0), cboFundName.Item(0), True, False)
                cboSchemeType(0).SelectedIndex = 0
                cboSchemeType(1).SelectedIndex = 0

                ' The fund key comes from the selected item, then TorteTecSelectEntity fills a
                ' clsPensionFunds collection whose item 1 supplies the percentages.
                objItemData = cboFundName.Item(Index).Items.Item(cboFundName.Item(Index).SelectedIndex)

                lngPKPensionScheme = objItemData.ID

                objPaysheme = New clsPensionFunds


                'Prefill with employer and employee percentage if PercentageOverRide = 0 AND EEPercentage and ERPercentage > 0

                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngPKPensionScheme, objPaysheme) Then

                    objPayscheme21 = objPaysheme.Item(1)

                    ' Only non-zero percentages are applied. EePercentage 5 ticks the employee
                    ' percentage box and writes 5 formatted with mstr_CURRENCY_FORMAT, while a
                    ' zero leaves the box and text as they were.
                    If objPayscheme21.EePercentage <> 0 Then
                        chkEmployeePercentage(Index).CheckState = CheckState.Checked
                        txtEmployeeValue(Index).Text = _
                          FormatString(objPayscheme21.EePercentage, mstr_CURRENCY_FORMAT)
                    End If

                    If objPayscheme21.ErPercentage <> 0 Then
                        chkEmployerPercentage(Index).CheckState = CheckState.Checked
                        txtEmployerValue(Index).Text = _
                          FormatString(objPayscheme21.ErPercentage, mstr_CURRENCY_FORMAT)
                    End If

                End If

            Else

                objItemData = cboFundName.Item(Index).Items.Item(cboFundName.Item(Index).SelectedIndex)

                lngPKPensionScheme = objItemData.ID

                objPaysheme = New clsPensionFunds

                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngPKPensionScheme, objPaysheme) Then

                    objPayscheme21 = objPaysheme.Item(1)

                    'Prefill with employer and employee percentage if PercentageOverRide = 0 AND EEPercentage and ERPercentage > 0
                    If objPayscheme21.EePercentage <> 0 Then
                        chkEmployeePercentage(Index).CheckState = CheckState.Checked
                        txtEmployeeValue(Index).Text = _
                          FormatString(objPayscheme21.EePercentage, mstr_CURRENCY_FORMAT)
                    End If

                    If objPayscheme21.ErPercentage <> 0 Then
                        chkEmployerPercentage(Index).CheckState = CheckState.Checked
                        txtEmployerValue(Index).Text = _
                          FormatString(objPayscheme21.ErPercentage, mstr_CURRENCY_FORMAT)
                    End If

                    ' Only this branch, for elements other than 0, copies the salary exchange NIC
                    ' reinvestment into txtNICReinvestment.
                    If objPayscheme21.SalaryExchange Then
                        txtNICReinvestment.Text = objPayscheme21.ErNICReinvestment
                    End If
                End If

            End If

        End If

        Exit Sub

cboFundName_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboFundName_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    Private Sub cboLocation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLocation.TextChanged

        Dirty = True
        DirtyPayParam = True

    End Sub

    Private Sub cboLocation_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        If Populated Then

            Dirty = True
            DirtyPayParam = True
        End If
    End Sub
    Private Sub cboNICodeLetter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICodeLetter.TextChanged
        If Populated Then

            Dirty = True
            DirtyEmpBFNI = True
            DirtyPayParam = True
        End If


    End Sub

    ''' <summary>
    ''' The NI message is shown on every change, but the rest runs only when Populated. Populated is
    ''' turned off while the pension scheme combos are rebuilt, so Populated-gated handlers such as
    ''' cboSchemeType_TextChanged stay quiet, and it is restored to True only at the end.
    ''' </summary>
    Private Sub cboNICodeLetter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICodeLetter.SelectedIndexChanged
        On Error GoTo cboNICodeLetter_Click_Error

        DisplayNIMessage(LeftString(cboNICodeLetter.Text, 1))

        If Populated Then

            Populated = False
            ' ValidateChangeNI is given the first letters of the NI code and the main scheme type.
            ' When it fails, the main scheme type is reset to its first entry, a warning is shown
            ' and tab index 8 is selected.
            If Not ValidateChangeNI(LeftString(cboNICodeLetter.Text, 1), LeftString(cboSchemeType.Item(0).Text, 1)) Then


                'default to no and set pension to unticked

                PopulatePensionSchemeType(cboSchemeType.Item(0), cboFundName.Item(0), True, False)
                cboSchemeType(0).SelectedIndex = 0
                DisplayWarningMessage("The pension scheme type needs to be changed")
                DirtyPension = True
                tabEmployee.SelectedIndex = 8
                ' Populated is briefly set back to True around DirtyPension and then cleared
                ' again, so it is still False for the additional scheme rebuild below.
                Populated = True
                DirtyPension = True
                Populated = False

            End If
            PopulatePensionSchemeType(cboSchemeType.Item(1), cboFundName.Item(1), False, True)
            cboSchemeType(1).SelectedIndex = 0
            ' ValidateNICodeH runs while Populated is still False. If it resets cboNICodeLetter,
            ' this handler re-enters and only shows the NI message.
            ValidateNICodeH()
            Populated = True
            Dirty = True
            DirtyPayParam = True


        End If

        Exit Sub

cboNICodeLetter_Click_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboNICodeLetter_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub
    ''' <summary>
    ''' Checks only code letter H; other letters return True at once. The apprentice flag,
    ''' apprenticeship end date and date of birth are passed to clsEmployeeValidate.ValidateNICode,
    ''' with any text that is not a date replaced by dtm_DEFAULT_VALUE. On failure the first
    ''' returned message is shown, the NI combo goes back to index 0 and the result is False; a
    ''' failure with no messages still returns True.
    ''' </summary>
    Private Function ValidateNICodeH() As Boolean
        Dim oValidate As New clsEmployeeValidate
        Dim colMessages As New List(Of clsBLLMessage)
        Dim blnIsApprentice As Boolean
        Dim dtmApprenticeshipEndDate As Date
        Dim dtmDOB As Date
        Dim blnValidation As Boolean = True

        On Error GoTo ValidateNICodeH_Error

        If LeftString(cboNICodeLetter.Text, 1) = "H" Then
            blnIsApprentice = chkApprentice.Checked

            If IsDate(mecApprenticeshipEndDate.Text) Then
                dtmApprenticeshipEndDate = CDate(mecApprenticeshipEndDate.Text)
            Else
                dtmApprenticeshipEndDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
            End If

            If IsDate(mecDOB.Text) Then
                dtmDOB = CDate(mecDOB.Text)
            Else
                dtmDOB = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
            End If

            If Not oValidate.ValidateNICode(LeftString(cboNICodeLetter.Text, 1), blnIsApprentice, dtmApprenticeshipEndDate, dtmDOB, colMessages) Then

                If colMessages.Count > 0 Then
                    Dim msg As String = colMessages.Item(0).MessageDescription
                    Dim title As String = colMessages.Item(0).MessageTitle
                    System.Windows.Forms.MessageBox.Show(msg, title)
                    cboNICodeLetter.SelectedIndex = 0
                    blnValidation = False
                End If
            End If
        End If

        Return blnValidation

ValidateNICodeH_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidateNICodeH"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    ''' <summary>
    ''' When Populated, marks pay rates changed and calls SetEffectiveDate. PopulateStartAtWM runs
    ''' on every text change, even during loading. The text is passed in parentheses, so only a copy
    ''' reaches ReturnPayFreqAsEnum, and lngIndex stays 0 unless that call writes it back.
    ''' </summary>
    Private Sub cboPayFrequency_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayFrequency.TextChanged
        Dim lngIndex As Integer
        On Error GoTo cboPayFrequency_Click_Error

        If Populated Then

            Dirty = True
            DirtyPayRate = True
            SetEffectiveDate()



        End If
        ReturnPayFreqAsEnum((cboPayFrequency.Text), lngIndex)
        PopulateStartAtWM(lngIndex)

        Exit Sub

cboPayFrequency_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboPayFrequency_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    ''' <summary>
    ''' Unlike the TextChanged handler, this refreshes PopulateStartAtWM only when Populated;
    ''' DisplayPayRateLabels runs on every selection change.
    ''' </summary>
    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        Dim lngIndex As Integer
        On Error GoTo cboPayFrequency_Click_Error

        If Populated Then

            Dirty = True
            DirtyPayRate = True
            SetEffectiveDate()
            ReturnPayFreqAsEnum((cboPayFrequency.Text), lngIndex)
            PopulateStartAtWM(lngIndex)

        End If
        DisplayPayRateLabels()
        ReturnPayFreqAsEnum((cboPayFrequency.Text), lngIndex)
        Exit Sub

cboPayFrequency_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboPayFrequency_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    ''' <summary>
    ''' Pay method edits raise PayMethodChanged; the TextChanged handler also raises DirtyPayParam,
    ''' and the SelectedIndexChanged one does not.
    ''' </summary>
    Private Sub cboPayMethod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayMethod.TextChanged

        If Populated Then

            Dirty = True
            PayMethodChanged = True
            DirtyPayParam = True

        End If

    End Sub

    Private Sub cboPayMethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayMethod.SelectedIndexChanged
        If Populated Then

            Dirty = True
            PayMethodChanged = True

        End If
    End Sub

    Private Sub cboPayrollStatus_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayrollStatus.TextChanged

        Dirty = True

        DirtyPayRelatedData = True

    End Sub

    ''' <summary>
    ''' The first check runs even while Populated is off: any status other than Due to Leave, Left
    ''' or Deceased blanks the leaving date. Those three warn when accrued plus adjusted holiday
    ''' credits exceed those taken, so 10 + 2 against 11 taken warns but against 12 does not. The
    ''' remaining steps run only once Populated, and DirtyPayRelatedData and Dirty are raised at the
    ''' end in every case.
    ''' </summary>
    Private Sub cboPayrollStatus_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayrollStatus.SelectedIndexChanged
        On Error GoTo cboPayrollStatus_Click_Error

        Dim objP45ForDeceased As frmP45ForDeceased
        Dim lngSelected As Long

        If (cboPayrollStatus.Text <> "Due to Leave") And (cboPayrollStatus.Text <> "Left") And (cboPayrollStatus.Text <> "Deceased") Then

            mecDateLeft.Text = DateEmpty()

        Else
            With gobjGlobalData.CurrentEmployee
                If (.CFHolidayCreditsAccrued + .CFHolidayCreditsAdjustment) > .CFHolidayCreditsTaken Then
                    DisplayWarningMessage("There are still outstanding holiday credits for this employee.")
                End If
            End With
        End If

        '--------------------------------------------------------------------------------------------
        '  QAPC-14 : To display the check box of  'Further Payment To be made' if PayRoll status is deceased
        '--------------------------------------------------------------------------------------------

        If Populated Then

            ' A deceased status needs a saved employee; without mobjEmployee the combo goes back
            ' to index 0, which raises this handler again with that status. Otherwise the dialog
            ' starts from the employee's current flag, and Dirty is raised only if the dialog
            ' changed it. The dialog's value is kept in EmployeeFurtherPaymentToBeMade either way.
            If cboPayrollStatus.Text = "Deceased" Then
                If mobjEmployee Is Nothing Then
                    DisplayInformationMessage("Employee must be saved before being set to deceased.")
                    cboPayrollStatus.SelectedIndex = 0
                Else
                    objP45ForDeceased = New frmP45ForDeceased
                    With objP45ForDeceased
                        .FurtherPaymentToBeMade = mobjEmployee.FurtherPaymentToBeMade
                        .ShowDialog()
                        If .FurtherPaymentToBeMade <> mobjEmployee.FurtherPaymentToBeMade Then
                            Dirty = True
                        End If
                        EmployeeFurtherPaymentToBeMade = .FurtherPaymentToBeMade
                    End With

                End If
            End If

            'DEVCON-1957
            If (cboPayrollStatus.Text = "Active") Then

                'clear P45 status if set to active
                With mobjEmployee
                    ' Setting Active clears the P45 error, status and correlation fields; only
                    ' when the status was S is LeaveDate also reset to the #1/1/1800# literal.
                    If .P451Status = "S" Then
                        .P451Error = ""
                        .P451Status = ""
                        .P451CorrelationID = ""
                        .LeaveDate = #1/1/1800#
                    Else
                        .P451Error = ""
                        .P451Status = ""
                        .P451CorrelationID = ""
                    End If

                End With

            'Change irregular payment indicator to equal True if payroll status = On-hold and company type = RTI

            ElseIf cboPayrollStatus.Text = "On-hold" And gobjGlobalData.CurrentCompany.RTIEnabled = True Then

                ' For RTI-enabled companies an On-hold status ticks the irregular payments box
                ' automatically.
                chkIrregularPayments.Checked = True

            End If

            'Defect ID: 8142 - to prompt the user to update the irregular payments checkbox for RTI companies
            ' If user clicks YES the checkbox will become unticked and if the user selects NO it will remain ticked
            If (cboPayrollStatus.Text <> "On-hold") Then
                ' The stored mstrPayrollstatus is compared here, not the combo text, so the prompt
                ' depends on that value still reading On-hold.
                If mstrPayrollstatus = "On-hold" And chkIrregularPayments.Checked = True Then

                    lngSelected = MsgBox("Do you want to uncheck Irregular Payment indicator?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If lngSelected = MsgBoxResult.Yes Then
                        chkIrregularPayments.Checked = False
                    End If

                End If
            End If
        End If

        DirtyPayRelatedData = True
        Dirty = True

        Exit Sub

cboPayrollStatus_Click_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboPayrollStatus_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    ''' <summary>
    ''' Only raises the flags once Populated; cboNICodeLetter_SelectedIndexChanged relies on this by
    ''' turning Populated off while it rebuilds these combos.
    ''' </summary>
    Private Sub cboSchemeType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchemeType.TextChanged

        Dim Index As Short = cboSchemeType.GetIndex(eventSender)

        On Error GoTo cboSchemeType_Change_Error

        If Populated Then

            Dirty = True
            DirtyPension = True

        End If

        Exit Sub

cboSchemeType_Change_Error:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboSchemeType_Change"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

End Class
