' Validates the addition, deduction and attachment-of-earnings entries of the employee changes
' form, and handles the events of its combo boxes. The validation functions show a message through
' DisplayValidationMessage and return False when a rule fails, so callers can stop a save. They
' read the form's controls and the mcolEmployeeAdditions, mcolEmployeeDeductions and
' mcolEmployeeAEOs collections. Many event handlers set the shared Dirty flag together with a
' section flag such as DirtyAddition, DirtyPayParam, DirtyAEO or DirtyPrevEmp, several only once
' Populated is True, so that loading the form does not count as an edit. Errors in the functions
' are re-raised to the caller with a procedure name as Source, while event handlers show them with
' DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports VELRERIX


Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Sets the result to True and exits. The handler below runs only on a runtime error; it
    ''' renames a NORSAVEL source to this procedure and re-raises, so the caller decides how to
    ''' report it.
    ''' </summary>
    Private Function ValidateTaxCredits() As Boolean

        On Error GoTo ErrLabel

        ValidateTaxCredits = True

        Exit Function

ErrLabel:
        With Err
            ' The comparison is case-insensitive through UCase, so only errors whose Source is the
            ' bare project name are renamed. Errors already tagged by a deeper procedure keep that
            ' more specific source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidateTaxCredits"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns True unless the chosen addition or deduction is missing, or its ID already appears
    ''' in the employee's collection. In modify mode the row being edited is excluded by its
    ''' position. For deductions it also warns, without failing, when the amount exceeds a positive
    ''' starting amount.
    ''' </summary>
    Private Function ValidateAdditionsandDeductions(ByVal vblnAddition As Boolean) As Boolean

        ' -----------------------------------------------------------------------------------------------------------
        ' Checks to see if there is already details for this Additions or deduction and if so prevents it being added
        ' and asks if the user wishes to modify the existing details
        ' -----------------------------------------------------------------------------------------------------------

        On Error GoTo ErrLabel

        Dim objAdditionDeduction As clsEmployeeAdditionDeduction
        Dim objDataitem As DataItem
        Dim objAdditionDeductionField As clsEmployeeAdditionDeduction
        Dim intADAFieldID As Integer
        Dim intCount As Integer
        Dim intSelected As Integer

        ' Starts as True so each check only has to clear it; later steps test this value to skip
        ' work once a check has failed.
        ValidateAdditionsandDeductions = True

        If vblnAddition Then

            ' Addition selected
            If cboAdditionDescription.SelectedIndex < 0 Then
                DisplayValidationMessage("An Addition must be selected")
                ValidateAdditionsandDeductions = False
            End If

            ' Only reached with a selected item, so the cast and ID lookup below never use index
            ' -1.
            If ValidateAdditionsandDeductions Then
                objDataitem = CType(cboAdditionDescription.Items(cboAdditionDescription.SelectedIndex), DataItem)
                intADAFieldID = objDataitem.ID
                ' intCount tracks the position of the current collection item, so in modify mode
                ' it can be matched against the list view row index.
                intCount = 0

                With mcolEmployeeAdditions
                    For Each objAdditionDeduction In .CollectionObj
                        objAdditionDeductionField = CType(objAdditionDeduction, clsEmployeeAdditionDeduction)

                        ' In insert mode any existing item with the same ID is a duplicate,
                        ' because the new entry is not in the collection yet.
                        If ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert Then
                            If objAdditionDeductionField.FKAdditionDeduction = intADAFieldID Then
                                ValidateAdditionsandDeductions = False

                                Exit For
                            End If
                        Else
                            ' In modify mode the item at the selected row's position is the one
                            ' being edited and may keep its own ID. Example: editing row 2 with
                            ' the same addition ID at positions 0 and 2; position 2 matches
                            ' intSelected and passes, while position 0 gives 2 <> 0 and fails.
                            ' This relies on the list view rows being in the same order as the
                            ' collection.
                            If lvwAddition.SelectedItems.Count > 0 Then
                                intSelected = CType(lvwAddition.SelectedItems.Item(0), System.Windows.Forms.ListViewItem).Index
                            Else
                                ' With no row selected, the item at position 0 is treated as the
                                ' one being edited.
                                intSelected = 0
                            End If

                            If objAdditionDeductionField.FKAdditionDeduction = intADAFieldID And intSelected <> intCount Then
                                ValidateAdditionsandDeductions = False

                                Exit For
                            End If
                        End If

                        objAdditionDeductionField = Nothing
                        intCount = intCount + 1
                    Next objAdditionDeduction
                End With

                ' A single message is shown after the loop, not one per match.
                If Not ValidateAdditionsandDeductions Then
                    DisplayValidationMessage("Addition already exists")
                End If
            End If

        Else
            ' Deduction selected
            If cboDeductionDescription.SelectedIndex < 0 Then
                ' Unlike the addition branch this exits at once, so neither the duplicate loop nor
                ' the amount warning runs without a selection.
                DisplayValidationMessage("A Deduction must be selected")

                ValidateAdditionsandDeductions = False
                Exit Function
            End If

            objDataitem = CType(cboDeductionDescription.Items(cboDeductionDescription.SelectedIndex), DataItem)

            intADAFieldID = objDataitem.ID

            intCount = 0

            ' Same duplicate rule as for additions, using ModificationModeDeduction and
            ' lvwDeduction.
            With mcolEmployeeDeductions
                For Each objAdditionDeduction In .CollectionObj
                    objAdditionDeductionField = CType(objAdditionDeduction, clsEmployeeAdditionDeduction)

                    If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then
                        If objAdditionDeductionField.FKAdditionDeduction = intADAFieldID Then
                            ValidateAdditionsandDeductions = False

                            Exit For
                        End If
                    Else
                        If lvwDeduction.SelectedItems.Count > 0 Then
                            intSelected = CType(lvwDeduction.SelectedItems.Item(0), System.Windows.Forms.ListViewItem).Index
                        Else
                            intSelected = 0
                        End If

                        If objAdditionDeductionField.FKAdditionDeduction = intADAFieldID And intSelected <> intCount Then
                            ValidateAdditionsandDeductions = False

                            Exit For
                        End If
                    End If

                    objAdditionDeductionField = Nothing
                    intCount = intCount + 1
                Next objAdditionDeduction
            End With

            ' With Option Strict Off both texts are converted to numbers, and text that cannot be
            ' converted raises an error that goes to ErrLabel. The warning applies only when the
            ' starting amount is above zero: amount 50 against starting amount 40 warns, against 0
            ' it does not. It never changes the result.
            If CDbl(txtDeductionAmount.Text) > CDbl(txtDeductionStartingAmount.Text) And txtDeductionStartingAmount.Text > 0 Then
                DisplayWarningMessage("Amount is greater than starting amount.")
            End If

            ' Shown after the amount warning, so the user may see both messages.
            If Not ValidateAdditionsandDeductions Then
                DisplayValidationMessage("Deduction already exists")
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidateAdditionsandDeductions"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and each failure returns False at once, so one call shows at
    ''' most one message. The order is: a type is chosen and valid, starting amount against balance,
    ''' start date, the fields each order type needs, then a starting amount for all but the
    ''' fixed-amount types.
    ''' </summary>
    Private Function ValidateAEOs() As Boolean

        On Error GoTo ErrLabel

        ' Return False below also sets the result; reaching Exit Function keeps this True.
        ValidateAEOs = True


        ' Check that an Order Type has been selected
        If cboOrderType.SelectedIndex < 0 Then
            DisplayValidationMessage("An AEO order type must be selected")
            Return False
        End If

        ' No message is shown here when IsOrderTypeValid fails; the chosen type is checked against
        ' the employee's existing AEOs.
        If Not IsOrderTypeValid(cboOrderType.Text, mcolEmployeeAEOs) Then
            Return False
        End If

        ' Check starting amount is > or equal to balance
        If cboOrderType.Text <> "DEO 2012 - Child Maintenance Payments" And cboOrderType.Text <> "DEO 1993 or 2003 - Deduction from Earnings Order" _
        And Len(Trim(txtAEOBalance.Text)) > 0 Then
            ' Example: starting amount 300 with balance 450 fails; 450 with balance 300 passes.
            ' The two DEO types and a blank balance skip this check.
            If CDbl(txtAEOStartingAmount.Text) < CDbl(txtAEOBalance.Text) Then
                DisplayValidationMessage("Starting Amount can not be less than AEO Balance.")
                Return False
            End If
        End If

        ' Check that a start date has been entered
        If mecAEOStartDate.Text = DateEmpty() Then
            DisplayValidationMessage("A Start date for AEO to be taken must be entered")
            Return False
        End If

        ' Branches match the exact display text of the chosen order type. A type whose text
        ' matches no Case gets none of these checks and only meets the starting-amount rule after
        ' the Select.
        Select Case cboOrderType.Text
            ' Charging Order Level on Earnings
            Case "PAEO -Priority AEO", _
                "CPAEO - Consolidated Priority AEO", _
                "NPAEO - Non-Priority AEO", _
                "CNPAEO - Consolidated non-priority AEO", _
                "AE on AOS - Attachment of Earnings on an Admin Order"
                ' Make sure AEO Amount has a value
                If txtAEOAmount.Text = 0 Then
                    DisplayValidationMessage("An Amount to be deducted must be entered.")
                    Return False
                End If

                ' Make sure PE has a value
                If txtProtectedEarnings.Text = 0 Then
                    DisplayValidationMessage("Protected Earnings must be entered.")
                    Return False
                End If

                ' Make sure Date of Issue has been filled
                If mecDateofIssue.Text = DateEmpty() Then
                    DisplayValidationMessage("You must enter Date of Issue.")
                    Return False
                End If

            Case "CCAEO - Community Charge AEO", "CTAEO - Council Tax AEO", _
                "FAEO - Magistrates Courts Fines", "DEA - Percentage", "DEA - Higher Rate Percentage"
                ' These types need a starting amount and a date of issue but no amount per
                ' deduction.
                If txtAEOStartingAmount.Text = 0 Then
                    DisplayValidationMessage("A Starting Amount must be entered.")
                    Return False
                End If

                ' Make sure Date of Issue has been filled
                If mecDateofIssue.Text = DateEmpty() Then
                    DisplayValidationMessage("You must enter Date of Issue.")
                    Return False
                End If

            ' Fixed-amount types need an amount and a date of issue; they are also excluded from
            ' the final starting-amount rule.
            Case "DEO 2012 - Child Maintenance Payments", "DEO 1993 or 2003 - Deduction from Earnings Order", "DEA - Fixed Value"
                ' Check amount to be deducted has a value
                If txtAEOAmount.Text = 0 Then
                    DisplayValidationMessage("An Amount to be deducted must be entered.")
                    Return False
                End If

                ' Make sure Date of Issue has been filled
                If mecDateofIssue.Text = DateEmpty() Then
                    DisplayValidationMessage("You must enter Date of Issue.")
                    Return False
                End If

            Case "SCMA - Scottish Current Maintenance Arrestment Order"
                ' Check amount to be deducted has a value
                If txtAEOAmount.Text = 0 Then
                    DisplayValidationMessage("An Amount to be deducted must be entered.")
                    Return False
                End If

                ' Make sure Date of Received has been filled
                If mecAEODateReceived.Text = DateEmpty() Then
                    DisplayValidationMessage("You must enter Date Recieved.")
                    Return False
                End If

            Case "SCAO - Scottish Conjoined Arrestment Order", "SEA - Scottish Earnings Arrestment Order"
                ' Make sure Date of Received has been filled
                If mecAEODateReceived.Text = DateEmpty() Then
                    DisplayValidationMessage("You must enter Date Recieved.")
                    Return False
                End If
        End Select


        ' Applies to every type except the three fixed-amount ones. For PAEO, SCMA or SEA, for
        ' example, this is where a missing starting amount is caught.
        If cboOrderType.Text <> "DEO 2012 - Child Maintenance Payments" And cboOrderType.Text <> "DEO 1993 or 2003 - Deduction from Earnings Order" _
        And cboOrderType.Text <> "DEA - Fixed Value" And txtAEOStartingAmount.Text = 0 Then
            DisplayValidationMessage("You must enter a starting amount.")
            Return False
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidateAEOs"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True on success; errors are re-raised to the caller.
    ''' </summary>
    Private Function DisplayPayRateLabels() As Boolean

        ' -----------------------------------------------------------------------------------------------------------
        ' Changes hours and rate labels to show whether amounts are annual or weekly
        ' -----------------------------------------------------------------------------------------------------------

        On Error GoTo ErrLabel

        ' The test is a case-insensitive substring match, so "Weekly" or "2 Weekly" give the
        ' weekly labels and any other frequency, such as "Monthly", gives the annual ones.
        If InStr(1, UCase(cboPayFrequency.Text), "WEEK") > 0 Then
            lblPayRatePeriod.Text = "Per Week"
        Else
            lblPayRatePeriod.Text = "Per Annum"
        End If

        If InStr(1, UCase(cboPayFrequency.Text), "WEEK") > 0 Then
            lblStandardHours.Text = "Hours Per Week"
        Else
            lblStandardHours.Text = "Hours Per Annum"
        End If

        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DisplayPayRateLabels"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Only informs the user when the employee has no additions to choose; Cancel is written back
    ''' unchanged, so focus can still leave.
    ''' </summary>
    Private Sub cboAdditionDescription_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboAdditionDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If cboAdditionDescription.Items.Count = 0 Then
            DisplayValidationMessage(" There are no company Additions for this employee")
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboBankSortCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBankSortCode.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        On Error GoTo ErrLabel
        ' ValidDigit returns 0 for a key it rejects, and setting Handled then stops that character
        ' from reaching the combo.
        KeyAscii = ValidDigit(KeyAscii, False, False)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboBankSortCode_KeyPress"
            End If

            ' Errors are shown here rather than re-raised, because the handler is invoked by the
            ' control's event.
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cboBankSortCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBankSortCode.TextChanged
        ' Every text change marks bank data dirty in the shared global data, with no Populated
        ' check.
        gobjGlobalData.DirtyBank = True
    End Sub
    Private Sub cboBankSortCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBankSortCode.SelectedIndexChanged

        On Error GoTo ErrLabel

        ' Fills the bank name and branch labels from mcolLUBanks for the chosen sort code before
        ' any flags are set, so the labels update even while Populated is False.
        PopulateLabelsforLUBank(Me.cboBankSortCode, Me.lblBankName, Me.lblBankBranch, mcolLUBanks)

        ' Selections made while Populated is False do not mark the form dirty.
        If Populated Then
            Dirty = True
            DirtyStaticData = True
            gobjGlobalData.DirtyBank = True
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboBankSortCode_Click"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' Runs after each key so a typed sort code can be matched. Arrow, Delete and Backspace keys
    ''' are ignored, so editing a code does not trigger the lookup.
    ''' </summary>
    Private Sub cboBankSortCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboBankSortCode.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier keys above the key code. Dividing by &H10000 gives 1 for
        ' Shift, 2 for Control and 4 for Alt, added together.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Dim sMsg As String
        Dim sNewSortCode As String
        Dim frmBankMaint As frmBankMaintenance
        On Error GoTo ErrLabel

        sNewSortCode = cboBankSortCode.Text

        If KeyCode <> System.Windows.Forms.Keys.Left And KeyCode <> System.Windows.Forms.Keys.Right And KeyCode <> System.Windows.Forms.Keys.Delete And KeyCode <> System.Windows.Forms.Keys.Back Then
            ' When SetComboSortCode finds no bank for the typed text and all six characters are
            ' present, the user is offered a new bank; shorter text just waits for more keys.
            If Not SetComboSortCode(cboBankSortCode, sNewSortCode, mcolLUBanks) Then
                If Len(cboBankSortCode.Text) = 6 Then
                    sMsg = "Do you want to add a new Bank?"

                    If MsgBox(sMsg, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        frmBankMaint = New frmBankMaintenance
                        ' The bank form is prefilled with the typed code. Its NewSortCode is read
                        ' back after the modal dialog closes and is applied only when it is not
                        ' Nothing and not empty.
                        frmBankMaint.NewSortCode = sNewSortCode

                        frmBankMaint.ShowDialog()

                        sNewSortCode = frmBankMaint.NewSortCode
                        frmBankMaint.Dispose()
                        frmBankMaint = Nothing

                        ' The lookup list is reloaded before the text is set, so a newly added
                        ' bank can be found in mcolLUBanks.
                        RefreshLUBanks()

                        If Not sNewSortCode Is Nothing Then
                            If sNewSortCode.Length > 0 Then
                                cboBankSortCode.Text = sNewSortCode
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboBankSortCode_KeyUp"
            End If

            DisplayErrorMessage(Err)
        End With
    End Sub
    Private Sub cboBankSortCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboBankSortCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Setting Cancel keeps focus on the combo until ValidateControl accepts it.
        If Not ValidateControl("cboBankSortCode") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cboBillingRate_Change()
        Dirty = True
        DirtyAddition = True
    End Sub

    Private Sub cboBillingRate_Click()
        Dirty = True
        DirtyAddition = True
    End Sub

    Private Sub cboBillingRateCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBillingRateCode.SelectedIndexChanged
        ' Any billing rate choice marks the additions section dirty.
        Dirty = True
        DirtyAddition = True
    End Sub

    Private Sub cboCustomerCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCustomerCode.SelectedIndexChanged
        Dim objDataItem As DataItem

        ' Choosing a customer reloads the billing rate codes for that customer's ID; with no
        ' selection the codes are left as they are.
        Dirty = True
        DirtyAddition = True

        If cboCustomerCode.SelectedIndex >= 0 Then
            objDataItem = CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem)
            PopulateBillingRateCode(objDataItem.ID)
        End If
    End Sub

    Private Sub cboCustomerCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboCustomerCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim objDataItem As DataItem

        ' Repeats the billing rate reload when focus leaves. Cancel is written back unchanged, so
        ' this never blocks leaving.
        If cboCustomerCode.SelectedIndex >= 0 Then
            objDataItem = CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem)
            PopulateBillingRateCode(objDataItem.ID)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cboDeductionDescription_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDeductionDescription.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub cboDeductionDescription_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboDeductionDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Only informs the user when there are no deductions to choose; it never cancels.
        If cboDeductionDescription.Items.Count = 0 Then
            DisplayValidationMessage(" There are no company Deductions for this employee")
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboDepartmentCosting1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting1.TextChanged
        ' Text changes mark pay parameters dirty without the Populated check that the selection
        ' handler uses.
        Dirty = True
        DirtyPayParam = True
    End Sub
    Private Sub cboDepartmentCosting1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting1.SelectedIndexChanged

        ' EnableDeptCostings updates the costing controls, and CheckForDeptCostingNone handles the
        ' txtDeptCosting box paired with this combo.
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            EnableDeptCostings()
            CheckForDeptCostingNone((Me.cboDepartmentCosting1), Me.txtDeptCosting1)
        End If

    End Sub

    Private Sub cboDepartmentCosting2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting2.TextChanged
        Dirty = True
        DirtyPayParam = True
    End Sub
    Private Sub cboDepartmentCosting2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting2.SelectedIndexChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            EnableDeptCostings()
            CheckForDeptCostingNone((Me.cboDepartmentCosting2), Me.txtDeptCosting2)
        End If

    End Sub

    Private Sub cboDepartmentCosting3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting3.TextChanged
        Dirty = True
        DirtyPayParam = True
    End Sub
    Private Sub cboDepartmentCosting3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting3.SelectedIndexChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            EnableDeptCostings()
            CheckForDeptCostingNone((Me.cboDepartmentCosting3), Me.txtDeptCosting3)
        End If
    End Sub

    Private Sub cboDepartmentCosting4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting4.TextChanged
        Dirty = True
        DirtyPayParam = True
    End Sub
    Private Sub cboDepartmentCosting4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting4.SelectedIndexChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            EnableDeptCostings()
            CheckForDeptCostingNone((Me.cboDepartmentCosting4), Me.txtDeptCosting4)
        End If
    End Sub
    Private Sub cboDepartmentCosting5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting5.TextChanged
        Dirty = True
        DirtyPayParam = True
    End Sub
    Private Sub cboDepartmentCosting5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartmentCosting5.SelectedIndexChanged
        ' The fifth costing combo does not call EnableDeptCostings; it only runs the check for
        ' txtDeptCosting5.
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            CheckForDeptCostingNone((Me.cboDepartmentCosting5), Me.txtDeptCosting5)
        End If
    End Sub

    Private Sub cboEffectiveDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEffectiveDate.TextChanged
        ' An effective date change affects both pay parameters and pay rate, so both section flags
        ' are set.
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
        End If
    End Sub

    Private Sub cboFundName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboFundName.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = cboFundName.GetIndex(eventSender)

        ' Focus cannot leave the fund combo while ValidateControl rejects it.
        If Not ValidateControl("cboFundName") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cboLastPayPeriod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLastPayPeriod.TextChanged

        ' Changing the last pay period sets P45CheckPassed to False, so the P45 check no longer
        ' counts as passed.
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
            P45CheckPassed = False
        End If
    End Sub
    Private Sub cboLastPayPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLastPayPeriod.SelectedIndexChanged

        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
            P45CheckPassed = False
        End If
    End Sub

    Private Sub cboNICodeLetter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICodeLetter.Enter
        ' Records this combo and tab 2 as the last place of focus in the shared global data.
        gobjGlobalData.LastControlName = "cboNICodeLetter"
        gobjGlobalData.LastTab = 2
    End Sub

    Private Sub cboNICodeLetter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboNICodeLetter.Validating
    End Sub
    Private Sub cboOrderType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOrderType.TextChanged
        ' Typing in the order type marks the AEO section dirty without a Populated check.
        Dirty = True
        DirtyAEO = True
    End Sub
    ''' <summary>
    ''' Sets up the AEO edit line for the new order type: it clears the line, enables the controls
    ''' that type uses, and sets the reference and protected-earnings limits. Before Populated is
    ''' True only the dirty flags are set.
    ''' </summary>
    Private Sub cboOrderType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOrderType.SelectedIndexChanged
        Dim objDataItem As DataItem
        Dim intSelected As Integer
        Dim blnOK As Boolean

        On Error GoTo ErrLabel

        Dirty = True
        DirtyAEO = True

        If Populated Then
            If cboOrderType.SelectedIndex >= 0 Then
                objDataItem = CType(cboOrderType.Items(cboOrderType.SelectedIndex), DataItem)

                intSelected = objDataItem.ID

                ToolTip1.SetToolTip(cboOrderType, cboOrderType.Text)

                ' Clearing happens before EnableAEOControlsByOrderType, so the new type starts
                ' from empty fields.
                Call ClearEditLineAEO()

                If chkPaymentFinished.CheckState = CheckState.Checked Then
                    blnOK = True
                Else
                    blnOK = True
                End If

                Call EnableAEOControlsByOrderType(cboOrderType.Text, chkPaymentFinished.CheckState)

                If cboOrderType.Text = "SCMA - Scottish Current Maintenance Arrestment Order" Then
                    ' SCMA orders get a preset protected earnings value, formatted with the form's
                    ' currency format.
                    txtProtectedEarnings.Text = FormatString(13.64, mstr_CURRENCY_FORMAT)
                End If

                ' Any type whose text contains "DEO" limits the reference to 12 characters.
                ' MaxLength only limits typing, so longer existing text is first cut to its first
                ' 12 characters.
                If cboOrderType.Text.Contains("DEO") Then
                    lblAEOReference.Text = "NST Ref or Employee PID"
                    If txtReference.Text.Length > 12 Then
                        txtReference.Text = txtReference.Text.Substring(0, 12)
                    End If
                    txtReference.MaxLength = 12
                Else
                    lblAEOReference.Text = "AEO Reference"
                    txtReference.MaxLength = 20
                End If

                ' These two types show lblPer and cap protected earnings at 5 characters; all
                ' other types allow 10.
                If cboOrderType.Text = "DEO 2012 - Child Maintenance Payments" Or cboOrderType.Text = "DEA - Fixed Value" Then
                    lblPer.Visible = True
                    txtProtectedEarnings.MaxLength = 5
                Else
                    lblPer.Visible = False
                    txtProtectedEarnings.MaxLength = 10
                End If
            End If
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboDeductionDescription_Click"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub cboOrderType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboOrderType.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub cboPayMethod_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboPayMethod.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim sMsg As String

        On Error GoTo ErrLabel

        ' A pay method other than BACS is refused while CheckForEmpBacsDeduction returns True: the
        ' text is reset to BACS and focus stays on the combo.
        If CheckForEmpBacsDeduction() Then
            If cboPayMethod.Text <> "BACS" Then
                sMsg = "You can't change payment method from BACS if a BACS Employee Deduction exists " & vbCr & "or an open Employee has a Pay BACS Deduction."

                DisplayValidationMessage(sMsg)

                cboPayMethod.Text = "BACS"
                Cancel = True
            End If
        End If

        ' Bank details are updated only when the pay method change is accepted.
        If Not Cancel Then
            EnableBankDetails()
        End If

        ' Jumps over the error handler so that ExitLabel writes Cancel back. On an error, the
        ' re-raise leaves the sub before ExitLabel.
        GoTo ExitLabel

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboPayMethod_Validate"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

ExitLabel:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboPayrollStatus_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayrollStatus.Enter
        ' Stores the status text held when focus arrives in mstrPayrollstatus.
        mstrPayrollstatus = cboPayrollStatus.Text
    End Sub
    Private Sub cboPayrollStatus_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboPayrollStatus.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' ValidateControl decides whether focus may leave the payroll status combo.
        If Not ValidateControl("cboPayrollStatus") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboPersonnelDatabaseName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPersonnelDatabaseName.SelectedIndexChanged
        ' Choosing a personnel database name marks static data dirty, with no Populated check.
        Dirty = True
        DirtyStaticData = True
    End Sub
End Class
