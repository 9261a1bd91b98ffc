' Drives the add, edit, delete, undo and close events of a form that keeps a pay's additions and
' deductions. Each section holds its lines in a one-based collection (mcolPayAdditions,
' mcolPayDeductions) whose items match list view rows at index plus one. A save either appends a
' new item in insert mode or rewrites the item under the selected or focused row in update mode,
' then refreshes pension, combo and list. Per-section dirty flags are set by AddNew and cleared by
' save, delete and undo, and closing asks before discarding when any flag is set. Handlers send
' runtime errors to a label that puts the form and method name on the error source; the two undo
' handlers raise the error again, and the others display it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing has two paths. With unsaved work, the user confirms the discard or cancels the
    ''' close. Otherwise the statutory totals are written into mObjPay before the collections are
    ''' handed on and the form is tidied.
    ''' </summary>
    Private Sub frmPayAdditionDeductions_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Description: Handle the form closing

        On Error GoTo Form_Unload_Error

        Dim iAnswer As Integer
        Dim frmMain As frmMDI

        ' Any one of the four section flags (addition, deduction, pay, pension) is enough to
        ' trigger the prompt.
        If DirtyAddition Or DirtyDeduction Or DirtyPay Or DirtyPension Then
            Dim sMessage1 As String = "Are you sure you want to lose the changes you have made to this employee ?"
            iAnswer = MsgBox(sMessage1, VB.MsgBoxStyle.Question + VB.MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            ' On Yes, defaults are restored before SetfrmMainCollections and TidyForm run, so the
            ' values passed on no longer hold the abandoned edits, and the close goes ahead.
            If iAnswer = VB.MsgBoxResult.Yes Then
                'Reset all the changes that have been made
                SetDefaultValues()
                SetfrmMainCollections()
                TidyForm()
                e.Cancel = False
            Else
                ' On No, the close is cancelled and every edit and dirty flag stays as it was.
                e.Cancel = True
            End If
        Else
            ' When the current employee's qPayMode is set, the statutory figures come from
            ' PopulatePayWithStatutoryValues and the total boxes are not read.
            If gobjGlobalData.CurrentEmployee.qPayMode Then
                PopulatePayWithStatutoryValues()
            Else
                ' The totals are read straight from the text boxes. A blank or non-numeric box
                ' makes CDbl raise, which jumps to the handler before SetfrmMainCollections runs.
                mObjPay.SAP = CDbl(txtSAPTotal.Text)
                mObjPay.SMP = CDbl(txtSMPTotal.Text)
                mObjPay.SSP = CDbl(txtSSPTotal.Text)
                ' Days go through Double and then Long, so text such as "3.6" becomes 3.6 and then
                ' 4.
                mObjPay.SSPDays = CLng(CDbl(txtSSPDays.Text))

                'CDS020 make sure that the days and amount are sent to the correct  field dependant on tax year
                Dim colForms As System.Windows.Forms.FormCollection
                ' The tax year is read from the open form named "frmMDI". If no form by that name
                ' is open, frmMain is Nothing and reading its combo raises an error.
                colForms = System.Windows.Forms.Application.OpenForms()
                frmMain = colForms.Item("frmMDI")

                ' The first four characters of the tax year text are compared with 2011 as a
                ' number, which Option Strict Off allows. For "2010/11", 2010 is less than 2011,
                ' so the total goes to SPP. For "2012/13", it goes to OSPP, and SharedPL is filled
                ' from the shared parental total box.
                If LeftString(frmMain.cboTaxYear.Text, 4) < 2011 Then
                    mObjPay.SPP = CDbl(txtSPPTotal.Text)
                Else
                    mObjPay.OSPP = CDbl(txtSPPTotal.Text)
                    mObjPay.SharedPL = CDbl(txtShPPTotal.Text)
                End If
            End If
            ' On this clean-close path, the collections are handed on and the form is tidied
            ' without any prompt, after mObjPay has been updated by either branch.
            SetfrmMainCollections()
            TidyForm()
        End If

        Exit Sub

' Every handler uses this pattern: an error whose Source is just the project name gets the form
' and method name instead, so the shown message tells where it came from.
Form_Unload_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.Form_Unload"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' All setup on load is delegated to Initialise; any error it raises is shown by the handler
    ''' below.
    ''' </summary>
    Private Sub frmPayAdditionDeductions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_Error

        Call Initialise()

        Exit Sub

Form_Load_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Nothing runs here; all close-time work happens in the FormClosing handler.
    ''' </summary>
    Private Sub frmPayAdditionDeductions_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Undo does no work of its own and hands the undo action to ModificationActions.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo cmdUndo_Click_Error

        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

cmdUndo_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndo_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Closing goes through ModificationActions with the close action rather than closing the form
    ''' directly.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo cmdClose_Click_Error

        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

cmdClose_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdClose_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdAddNewAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewAddition.Click
        'Description:   Handles the click of the AddNew button

        On Error GoTo cmdAddNewAddition_Click_Error

        ' Insert mode is set before the combo is filled and its index is set to 0. The resulting
        ' SelectedIndexChanged then fills the edit line from the company addition instead of
        ' jumping to a list row.
        ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert

        Dim blnSuppressMessages As Boolean

        blnSuppressMessages = gobjGlobalData.SuppressEmployeeErrorMessages
        'only change the top part of the form if this is add new from the edit boxes
        Call ClearControlsForAddNew(qgEmployeeFormTabsEnum.qgPayAdditionDeductionTabAdditions)
        ' The combo is filled with company-level additions (qgCompanyAddition), not with the pay's
        ' existing lines. The first entry is pre-selected when there is at least one.
        Call PopulateCombos(qgCboEntityEnum.qgCompanyAddition, cboAdditionDescription)
        If cboAdditionDescription.Items.Count > 0 Then
            cboAdditionDescription.SelectedIndex = 0
        End If

        Call SetDefaultValues()
        'This will signal that the addition is dirty and that the user has to save before new line
        DirtyAddition = True
        cboAdditionDescription.Focus()

        Exit Sub

cmdAddNewAddition_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdAddNewAddition_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' The focused row is deleted, or the first row when none is focused. The index is raised by
    ''' one for the one-based collection, so focused index 2 removes position 3.
    ''' </summary>
    Private Sub cmdDeleteAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAddition.Click

        On Error GoTo cmdDeleteAddition_Click_Error

        Dim lngPosition As Integer

        If lvwAddition.Items.Count > 0 Then
            If lvwAddition.FocusedItem Is Nothing Then
                lngPosition = 1
            Else
                lngPosition = lvwAddition.FocusedItem.Index + 1
            End If
            ' DeletePayHoliday is given the item while it is still in the collection, before
            ' Remove takes it out.
            Call DeletePayHoliday(mcolPayAdditions.Item(lngPosition))
            mcolPayAdditions.Remove(lngPosition)

            ' The combo is refilled from the pay's additions (qgPayAddition), so its indexes line
            ' up with the refreshed list rows again.
            Call PopulateCombos(qgCboEntityEnum.qgPayAddition, cboAdditionDescription)
            Call ClearEditLineAddition()
            Call RefreshAdditions()
            DirtyAddition = False
        End If

        Exit Sub

cmdDeleteAddition_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdDeleteAddition_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' When additions remain, the combo and list are reloaded from the collection, which drops
    ''' whatever is in the edit line. When none remain, the edit line and combo are emptied.
    ''' </summary>
    Private Sub cmdUndoAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoAddition.Click

        On Error GoTo cmdUndoAddition_Click_Error

        If mcolPayAdditions.Count > 0 Then
            Call PopulateCombos(qgCboEntityEnum.qgPayAddition, cboAdditionDescription)
            Call RefreshAdditions()
        Else
            ' Lowering Populated makes SelectedIndexChanged ignore the events fired while the
            ' combo is cleared. It is raised again afterwards so later user picks work.
            Populated = False
            Call ClearEditLineAddition()
            cboAdditionDescription.Items.Clear()
            If cboAdditionDescription.Enabled = True Then cboAdditionDescription.Focus()
            Populated = True
        End If
        DirtyAddition = False

        Exit Sub
cmdUndoAddition_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoAddition_Click"
            End If
            ' This handler does not display the error but raises it again with the updated source.
            err.Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Both validations must pass before anything is written. ValidateAdditionsandDeductions gets
    ''' True here and False in the deduction save.
    ''' </summary>
    Private Sub cmdSaveAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAddition.Click
        'Description:   Handles the click of the save addition button

        On Error GoTo cmdSaveAddition_Click_Error

        Dim colForms As System.Windows.Forms.FormCollection
        Dim frmMain As frmMain
        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim Cod As DataItem
        Dim lngPosition As Integer
        Dim blnSuccess As Boolean
        Dim objAdditionDeduction As clsAdditionDeductions
        Dim objPayAdditionDeduction1 As clsPayAdditionDeduction
        Dim objPayAdditionDeduction2 As clsPayAdditionDeduction

        colForms = System.Windows.Forms.Application.OpenForms()
        ' The pay key for new lines comes from the open form named "frmMain".
        frmMain = colForms.Item("frmMain")

        If ValidateAdditionsandDeductions(True) Then
            If ValidateAdditionControl() Then

                If ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert Then
                    If cboAdditionDescription.SelectedIndex >= 0 Then
                        ' Add("") returns the newly added collection item, and the With block
                        ' fills its fields. New lines get a key of -1.
                        objPayAdditionDeduction = mcolPayAdditions.Add("")
                        With objPayAdditionDeduction
                            .PKPayAdditionDeduction = -1
                            If cboAdditionDescription.SelectedIndex >= 0 Then
                                Cod = CType(cboAdditionDescription.Items(cboAdditionDescription.SelectedIndex), DataItem)
                                .FKAdditionDeduction = Cod.ID
                            Else
                                .FKAdditionDeduction = -1
                            End If
                            .FKBankAccount = gobjGlobalData.FKBankAccount
                            .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                            .FKPay = frmMain.Pay.PKPay
                            ' CBool turns Unchecked (0) into False and any other CheckState into
                            ' True. Only Checked sends the line to the hourly calculation.
                            .Hours = CBool(chkAdditionHours.CheckState)
                            If chkAdditionHours.CheckState = System.Windows.Forms.CheckState.Checked Then
                                ' Hourly lines are filled by PopulateHourlyPayAddition. Other
                                ' lines get zero hours and rate, and a blank amount box counts as
                                ' 0.
                                Call PopulateHourlyPayAddition(objPayAdditionDeduction)
                            Else
                                .NumberOfHours = 0
                                .Rate = CDbl("0.0000")
                                If Trim(txtAdditionAmount.Text) = "" Then
                                    .Amount = 0
                                Else
                                    .Amount = CDbl(txtAdditionAmount.Text)
                                End If
                            End If

                            ' When gross-up is not ticked, the grossed-up amount is just the
                            ' amount. When it is ticked, GrossedUpAmount is not set here.
                            If chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Checked Then
                            Else
                                .GrossedUpAmount = .Amount
                            End If

                            ' A new addition starts with no brought-forward loan amount or loan
                            ' deduction.
                            .BFLoanAmount = 0
                            .BFLoanDeduction = 0

                            If chkCISDedn.CheckState = CheckState.Checked Then
                                .CISDedn = True
                            Else
                                .CISDedn = False
                            End If

                            'SDS#F0171 - Umbrella Provision changes
                            If chkUmbrellaExp.CheckState = CheckState.Checked Then
                                .UmbrellaExp = True
                            Else
                                .UmbrellaExp = False
                            End If

                            ' With no customer selected, the line gets mlngPKCustomerNone and
                            ' mlngPKBillingRateNone. With a customer selected, the billing rate is
                            ' taken from the billing rate combo's current index.
                            If cboCustomerCode.SelectedIndex >= 0 Then
                                Cod = CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem)
                                .FKCustomer = Cod.ID
                            Else
                                .FKCustomer = mlngPKCustomerNone
                            End If

                            If cboCustomerCode.SelectedIndex >= 0 Then
                                Cod = CType(cboBillingRateCode.Items(cboBillingRateCode.SelectedIndex), DataItem)
                                .FKBillingRate = Cod.ID
                            Else
                                .FKBillingRate = mlngPKBillingRateNone
                            End If

                            .PayandBillRef = txtPayandBillRef.Text

                            If cboAddDepartment.SelectedIndex >= 0 Then
                                Cod = CType(cboAddDepartment.Items(cboAddDepartment.SelectedIndex), DataItem)
                                .FKDepartment = Cod.ID
                            Else
                                .FKDepartment = -1
                            End If

                            ' The ledger key comes from the GL combo when an entry is chosen.
                            ' Otherwise the addition definition is loaded through
                            ' TorteTecSelectEntity by FKAdditionDeduction, and the key is taken
                            ' from the first item of the result.
                            If cboGLCodeAddition.SelectedIndex >= 0 Then
                                Cod = CType(cboGLCodeAddition.Items(cboGLCodeAddition.SelectedIndex), DataItem)
                                .FKGeneralLedger = Cod.ID
                            Else
                                objAdditionDeduction = New clsAdditionDeductions
                                blnSuccess = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", .FKAdditionDeduction, objAdditionDeduction)
                                .FKGeneralLedger = objAdditionDeduction(1).FKGeneralLedger
                            End If
                        End With
                    Else
                        ' When no addition is selected, only a message is shown. Execution then
                        ' continues to the refresh steps and the switch to update mode below.
                        Call DisplayValidationMessage("An Addition must be selected")
                    End If
                Else
                    ' The line to update is the first selected row, then the focused row, then the
                    ' first row. Each is raised by one for the one-based collection.
                    If lvwAddition.SelectedItems.Count > 0 Then
                        lngPosition = lvwAddition.SelectedItems(0).Index + 1
                    Else
                        If lvwAddition.FocusedItem Is Nothing Then
                            lngPosition = 1
                        Else
                            lngPosition = lvwAddition.FocusedItem.Index + 1
                        End If
                    End If

                    objPayAdditionDeduction1 = mcolPayAdditions.Item(lngPosition)
                    objPayAdditionDeduction1.Hours = CBool(chkAdditionHours.CheckState)
                    If objPayAdditionDeduction1.Hours Then
                        objPayAdditionDeduction2 = mcolPayAdditions.Item(lngPosition)
                        PopulateHourlyPayAddition(objPayAdditionDeduction2)
                    Else
                        If Trim(txtAdditionAmount.Text) = "" Then
                            objPayAdditionDeduction1.Amount = 0
                        Else
                            objPayAdditionDeduction1.Amount = CDbl(txtAdditionAmount.Text)
                        End If
                        objPayAdditionDeduction1.NumberOfHours = 0
                    End If

                    ' A blank rate or hours box forces Rate to 0, whether or not the line is
                    ' hourly.
                    If Trim(txtAdditionRateHours.Text) = "" Then
                        objPayAdditionDeduction1.Rate = 0
                    End If

                    If chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Checked Then
                    Else
                        objPayAdditionDeduction1.GrossedUpAmount = objPayAdditionDeduction1.Amount
                    End If

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        Cod = CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem)
                        objPayAdditionDeduction1.FKCustomer = Cod.ID
                    Else
                        objPayAdditionDeduction1.FKCustomer = mlngPKCustomerNone
                    End If

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        Cod = CType(cboBillingRateCode.Items(cboBillingRateCode.SelectedIndex), DataItem)
                        objPayAdditionDeduction1.FKBillingRate = Cod.ID
                    Else
                        objPayAdditionDeduction1.FKBillingRate = mlngPKBillingRateNone
                    End If

                    objPayAdditionDeduction1.PayandBillRef = txtPayandBillRef.Text

                    If cboAddDepartment.SelectedIndex >= 0 Then
                        Cod = CType(cboAddDepartment.Items(cboAddDepartment.SelectedIndex), DataItem)
                        objPayAdditionDeduction1.FKDepartment = Cod.ID
                    Else
                        objPayAdditionDeduction1.FKDepartment = -1
                    End If
                    If cboGLCodeAddition.SelectedIndex >= 0 Then
                        Cod = CType(cboGLCodeAddition.Items(cboGLCodeAddition.SelectedIndex), DataItem)
                        objPayAdditionDeduction1.FKGeneralLedger = Cod.ID
                    Else
                        objAdditionDeduction = New clsAdditionDeductions
                        blnSuccess = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction1.FKAdditionDeduction, objAdditionDeduction)
                        objPayAdditionDeduction1.FKGeneralLedger = objAdditionDeduction(1).FKGeneralLedger
                    End If
                End If
                ' Pension is recalculated after either path, before the mode changes and before
                ' the combo and list are reloaded.
                Call RefreshPension()

                ' Update mode is set before the combo is refilled, so any selection event during
                ' the refill is treated as picking an existing line.
                ModificationModeAddition = qgModificationModeEnum.qgModificationModeUpdate

                Call PopulateCombos(qgCboEntityEnum.qgPayAddition, cboAdditionDescription)
                Call RefreshAdditions()

                objPayAdditionDeduction = Nothing
                DirtyAddition = False
            End If

            ' The form-level Dirty flag is set whenever the section check passed, even if the
            ' control check failed and nothing was saved.
            Dirty = True

        End If

        frmMain = Nothing

        Exit Sub

cmdSaveAddition_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSaveAddition_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Events are ignored while Populated is false. In insert mode, the pick fills the edit line
    ''' from the company addition. In update mode, the list row at the same index as the combo
    ''' becomes focused, so combo index 1 loads list row 1. This relies on the combo being filled
    ''' from the pay's additions in list order.
    ''' </summary>
    Private Sub cboAdditionDescription_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdditionDescription.SelectedIndexChanged

        'Description: Handles the selection of the item

        If Populated Then
            If ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert Then
                Call PopulateEditLineForCompanyAddition()
            Else
                If lvwAddition.Items.Count > 0 Then
                    lvwAddition.SelectedItems.Clear()
                    Dim li As ListViewItem = lvwAddition.Items.Item(cboAdditionDescription.SelectedIndex)
                    lvwAddition.FocusedItem = li
                    Call PopulateCurrentAddition()
                Else
                    Call ClearEditLineAddition()
                End If
            End If
        End If
    End Sub

    Private Sub cmdAddNewDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewDeduction.Click
        'Description:   Handles the click of the AddNew button

        On Error GoTo cmdAddNewDeduction_Click_Error

        Dim objBanks As VELRERIX.clsLUPaymentMethods
        Dim lngDefaultFKLUPaymentMethod As Integer

        ' Insert mode is set first so the pre-selection below is handled as a company deduction
        ' pick.
        ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert

        Dim blnSuppressMessages As Boolean

        blnSuppressMessages = gobjGlobalData.SuppressEmployeeErrorMessages
        'only change the top part of the form if this is add new from the edit boxes
        Call ClearControlsForAddNew(qgEmployeeFormTabsEnum.qgPayAdditionDeductionTabDeductions)

        Call ShowControlColourcbo(cboDeductionDescription, qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourTextBox(txtDeductionAmount, qgControlTypeEnum.qgControlTypeEdit)

        ' The combo is filled with company deductions and the first one is pre-selected. The edit
        ' colours show that the description and amount are now editable.
        Call PopulateCombos(qgCboEntityEnum.qgCompanydeduction, cboDeductionDescription)
        If cboDeductionDescription.Items.Count > 0 Then
            cboDeductionDescription.SelectedIndex = 0
        End If

        'This section added to put blank values into the combos
        Call ReturnBlankFKBankAccount(gobjGlobalData.FKBankAccount)
        objBanks = New VELRERIX.clsLUPaymentMethods
        Call SelectLUPaymentMethodRecords(objBanks)
        Call IdentifyLUPaymentMethodRecord("N/A", objBanks, lngDefaultFKLUPaymentMethod)
        gobjGlobalData.FKLUPaymentMethod = lngDefaultFKLUPaymentMethod

        'This will signal that the deduction is dirty and that the user has to save before new line
        Call SetDefaultValues()
        DirtyDeduction = True

        cboDeductionDescription.Focus()


        Exit Sub

cmdAddNewDeduction_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdAddNewDeduction_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdDeleteDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteDeduction.Click

        On Error GoTo cmdDeleteDeduction_Click_Error

        Dim lngPosition As Integer

        ' The line is chosen like an addition delete: the focused row, else the first, plus one
        ' for the one-based collection.
        If lvwDeduction.Items.Count > 0 Then
            If lvwDeduction.FocusedItem Is Nothing Then
                lngPosition = 1
            Else
                lngPosition = lvwDeduction.FocusedItem.Index + 1
            End If

            ' Deductions carrying a positive brought-forward loan amount or loan deduction are
            ' never removed. For example, a BFLoanAmount of 500 gives the warning and the line
            ' stays.
            If mcolPayDeductions.Item(lngPosition).BFLoanAmount > 0 Or mcolPayDeductions.Item(lngPosition).BFLoanDeduction > 0 Then
                Call DisplayWarningMessage("Set the amount for this period to zero if you do not want to take this deduction in this period.")
            Else
                mcolPayDeductions.Remove(lngPosition)
                Call PopulateCombos(qgCboEntityEnum.qgPaydeduction, cboDeductionDescription) 'repopulate the combo as the option is no longer available for splitting
                Call ClearEditLineDeduction()
                Call RefreshDeductions()
                DirtyDeduction = False
            End If
        End If

        Exit Sub

cmdDeleteDeduction_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdDeleteDeduction_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the addition undo: reload from the collection when lines remain, otherwise clear the
    ''' edit line and combo with Populated held false.
    ''' </summary>
    Private Sub cmdUndoDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoDeduction.Click

        On Error GoTo cmdUndoDeduction_Click_Error

        If mcolPayDeductions.Count > 0 Then
            Call PopulateCombos(qgCboEntityEnum.qgPaydeduction, cboDeductionDescription) 'repopulate the combo as the option is no longer available for splitting
            Call RefreshDeductions()
        Else
            Populated = False
            Call ClearEditLineDeduction()
            cboDeductionDescription.Items.Clear()
            If cboDeductionDescription.Enabled = True Then cboDeductionDescription.Focus()
            Populated = True
        End If
        DirtyDeduction = False

        Exit Sub

cmdUndoDeduction_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoDeduction_Click"
            End If
            ' As with the addition undo, the error is raised again instead of being displayed.
            err.Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Follows the addition save, with differences: deductions are never hourly, and the amount
    ''' goes through FormatString with mstr_CURRENCY_FORMAT before CDbl.
    ''' </summary>
    Private Sub cmdSaveDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveDeduction.Click
        'Description:   Handles the click of the save deduction button

        On Error GoTo cmdSaveDeduction_Click_Error

        Dim colForms As System.Windows.Forms.FormCollection
        Dim frmMain As frmMain
        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim Cod As DataItem
        Dim lngPosition As Integer
        Dim objPayAdditionDeduction2 As clsPayAdditionDeduction

        colForms = System.Windows.Forms.Application.OpenForms()
        frmMain = colForms.Item("frmMain")

        If ValidateAdditionsandDeductions(False) Then
            If ValidateDeductionControl() Then
                If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then
                    If cboDeductionDescription.SelectedIndex >= 0 Then
                        objPayAdditionDeduction = mcolPayDeductions.Add("")
                        With objPayAdditionDeduction
                            .PKPayAdditionDeduction = -1
                            If cboDeductionDescription.SelectedIndex >= 0 Then
                                Cod = CType(cboDeductionDescription.Items(cboDeductionDescription.SelectedIndex), DataItem)
                                .FKAdditionDeduction = Cod.ID
                            Else
                                .FKAdditionDeduction = -1
                            End If
                            ' The deduction's pay key comes from the form found by name above;
                            ' hours and rate are always zero for deductions.
                            .FKPay = frmMain.Pay.PKPay
                            .Hours = False
                            .NumberOfHours = 0
                            .Rate = 0
                            If Trim(txtDeductionAmount.Text) = "" Then
                                .Amount = 0
                            Else
                                .Amount = CDbl(FormatString(txtDeductionAmount.Text, mstr_CURRENCY_FORMAT))
                            End If
                            .FKBankAccount = gobjGlobalData.FKBankAccount
                            .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                            If cboCustomerCode.SelectedIndex >= 0 Then
                                Cod = CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem)
                                .FKCustomer = Cod.ID
                            Else
                                .FKCustomer = mlngPKCustomerNone
                            End If

                            If cboCustomerCode.SelectedIndex >= 0 Then
                                Cod = CType(cboBillingRateCode.Items(cboBillingRateCode.SelectedIndex), DataItem)
                                .FKBillingRate = Cod.ID
                            Else
                                .FKBillingRate = mlngPKBillingRateNone
                            End If

                            .PayandBillRef = txtPayandBillRef.Text
                        End With
                    Else
                        ' When no deduction is selected, only this message is shown. The code
                        ' still reaches the mode switch, pension refresh and reload below.
                        Call DisplayValidationMessage("A Deduction must be selected")
                    End If
                Else
                    ' The update target is found the same way as for additions: selected row, then
                    ' focused row, then the first row.
                    If lvwDeduction.SelectedItems.Count > 0 Then
                        lngPosition = lvwDeduction.SelectedItems(0).Index + 1
                    Else
                        If lvwDeduction.FocusedItem Is Nothing Then
                            lngPosition = 1
                        Else
                            lngPosition = lvwDeduction.FocusedItem.Index + 1
                        End If
                    End If

                    objPayAdditionDeduction2 = mcolPayDeductions.Item(lngPosition)
                    If Trim(txtDeductionAmount.Text) = "" Then
                        objPayAdditionDeduction2.Amount = 0
                    Else
                        objPayAdditionDeduction2.Amount = CDbl(FormatString(txtDeductionAmount.Text, mstr_CURRENCY_FORMAT))
                    End If
                    ' Unlike an addition update, a deduction update also takes the current bank
                    ' account and payment method from gobjGlobalData.
                    objPayAdditionDeduction2.FKBankAccount = gobjGlobalData.FKBankAccount
                    objPayAdditionDeduction2.FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        Cod = CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem)
                        objPayAdditionDeduction2.FKCustomer = Cod.ID
                    Else
                        objPayAdditionDeduction2.FKCustomer = mlngPKCustomerNone
                    End If

                    If cboCustomerCode.SelectedIndex >= 0 Then
                        Cod = CType(cboBillingRateCode.Items(cboBillingRateCode.SelectedIndex), DataItem)
                        objPayAdditionDeduction2.FKBillingRate = Cod.ID
                    Else
                        objPayAdditionDeduction2.FKBillingRate = mlngPKBillingRateNone
                    End If

                    objPayAdditionDeduction2.PayandBillRef = txtPayandBillRef.Text

                End If
                ' Here the mode switches to update before RefreshPension. The addition save
                ' refreshes pension first.
                ModificationModeDeduction = qgModificationModeEnum.qgModificationModeUpdate
                Call RefreshPension()
                Call PopulateCombos(qgCboEntityEnum.qgPaydeduction, cboDeductionDescription)
                Call RefreshDeductions()

                objPayAdditionDeduction = Nothing
                DirtyDeduction = False
            End If

            ' The form-level Dirty flag is set once the section check passes, as in the addition
            ' save.
            Dirty = True

        End If

        frmMain = Nothing

        Exit Sub

cmdSaveDeduction_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSaveDeduction_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

End Class
