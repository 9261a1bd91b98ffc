Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
    Private Sub cboTaxDistrict_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTaxDistrict.KeyPress
        ' ValidDigit returns 0 for a rejected key. Handled then stops that key from reaching the
        ' combo.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
    ''' <summary>
    ''' Lookup and the add prompt are skipped for Left, Right, Delete and Back. This lets the user
    ''' edit text without the combo matching or prompting on every key.
    ''' </summary>
    Private Sub cboTaxDistrict_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboTaxDistrict.KeyUp
        'Used to populate the combobox as the user types
        Dim AscCode As Short = eventArgs.KeyCode
        Dim ShiftCtrlAlt As Short = eventArgs.KeyData \ &H10000 '(Shift/Ctrl/Alt - not used)
        Dim TaxDistrict As String
        Dim TaxDistrictName As String
        Dim objTaxDistrict As frmTaxDistrict
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="92AFD3B4-0FCC-422B-92A8-FDFDB6BF88AD"'
        Dim objTaxDistricts As frmTaxDistrict
        Dim ReturnValue As Boolean
        Dim strMessage As String
        Dim TaxDistrictFullName As String

        On Error GoTo cboBankSortCode_KeyUp_Err

        'Store the users current entry
        TaxDistrict = cboTaxDistrict.Text

        'UPGRADE_WARNING: Couldn't resolve default property of object AscCode. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If (AscCode <> System.Windows.Forms.Keys.Left) And (AscCode <> System.Windows.Forms.Keys.Right) And (AscCode <> System.Windows.Forms.Keys.Delete) And (AscCode <> System.Windows.Forms.Keys.Back) Then

            'UPGRADE_WARNING: Couldn't resolve default property of object cboTaxDistrict.Text. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'Attempt to find a Tax District that matches the users input
            'UPGRADE_WARNING: Couldn't resolve default property of object cboTaxDistrict. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ReturnValue = SetComboTaxDistrict(cboTaxDistrict, TaxDistrict, mcolTaxDistricts)

            'There is no match for the tax district so give the option of adding a new tax district
            If Not ReturnValue Then
                ' The add prompt appears only when exactly three characters remain unmatched.
                ' Shorter text is treated as still being typed.
                If Len(cboTaxDistrict.Text) = 3 Then
                    strMessage = "Do you want to add a new Tax District?"
                    If MsgBox(strMessage, MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        objTaxDistrict = New frmTaxDistrict
                        With objTaxDistrict
                            .NewTaxDistrict = TaxDistrict
                            .ShowDialog()
                            ' TaxRef is read after the dialog closes. It may be Nothing or empty
                            ' when nothing was added, which the checks below handle.
                            TaxDistrictFullName = .TaxRef
                        End With
                        'UPGRADE_NOTE: Object objTaxDistrict may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                        objTaxDistrict = Nothing

                        'Refresh the combo
                        RefreshTaxDistricts()
                        If Not TaxDistrictFullName Is Nothing Then
                            If TaxDistrictFullName.Length > 0 Then
                                cboTaxDistrict.Text = TaxDistrictFullName
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub
cboBankSortCode_KeyUp_Err:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cboBankSortCode_KeyUp"
        End If

        Call DisplayErrorMessage(Err)

    End Sub
	''' <summary>
	''' Populated is false while the form loads values into controls. That keeps loading from
	''' marking the employee or previous-employment details as changed.
	''' </summary>
	Private Sub cboTaxDistrict_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxDistrict.TextChanged
		If Populated Then
            DirtyPrevEmp = True
            Dirty = True
		End If
    End Sub
    Private Sub cboTaxDistrict_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxDistrict.SelectedIndexChanged
        On Error GoTo ERROR_SUB
        If Populated Then
            DirtyPrevEmp = True
            Dirty = True
        End If
        Exit Sub
ERROR_SUB:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cboTaxDistrict_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
	
    Private Sub cboTaxDistrict_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboTaxDistrict.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("cboTaxDistrict") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboWeeklyMonthly_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboWeeklyMonthly.TextChanged
        On Error GoTo LocalErr
        ' Weekly pay offers periods 1 to 56, and anything else offers 1 to 12. The list is rebuilt
        ' on every change, so the last-pay-period choice always resets to the first entry.
        If cboWeeklyMonthly.Text = "Weekly" Then
            Call PopulateStartEndPeriods(1, 56, cboLastPayPeriod, cboDummy)
        Else
            Call PopulateStartEndPeriods(1, 12, cboLastPayPeriod, cboDummy)
        End If
        cboLastPayPeriod.SelectedIndex = 0
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
            ' A change of frequency clears P45CheckPassed, so the previous-employment check must
            ' pass again.
            P45CheckPassed = False
        End If
        Exit Sub
LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cboWeeklyMonthly_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    ''' <summary>
    ''' This repeats the TextChanged handler above, and both must be changed together.
    ''' </summary>
    Private Sub cboWeeklyMonthly_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboWeeklyMonthly.SelectedIndexChanged
        On Error GoTo LocalErr
        If cboWeeklyMonthly.Text = "Weekly" Then
            Call PopulateStartEndPeriods(1, 56, cboLastPayPeriod, cboDummy)
        Else
            Call PopulateStartEndPeriods(1, 12, cboLastPayPeriod, cboDummy)
        End If
        cboLastPayPeriod.SelectedIndex = 0
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
            P45CheckPassed = False
        End If
        Exit Sub
LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cboWeeklyMonthly_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
	
    Private Sub chkAdditionGrossUp_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkAdditionGrossUp.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("chkAdditionGrossUp") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
    Private Sub chkApplyAdminCharge_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApplyAdminCharge.CheckStateChanged
        Dirty = True
        DirtyAEO = True
    End Sub
    Private Sub chkApplyDirectorNI_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApplyDirectorNI.CheckStateChanged
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="92AFD3B4-0FCC-422B-92A8-FDFDB6BF88AD"'
        Dim strMessage As String

        If Populated Then
            Dirty = True
            DirtyPayParam = True
            ' Ticking Apply Director NI for a non-director is undone here. Setting CheckState
            ' re-enters this handler, but the condition is then false, so it runs only once more.
            If chkDirector.CheckState = System.Windows.Forms.CheckState.Unchecked And chkApplyDirectorNI.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkApplyDirectorNI.CheckState = System.Windows.Forms.CheckState.Unchecked
                strMessage = "Apply Director NI can only be checked if the Employee is a Director."
                Call DisplayValidationMessage(strMessage)
            End If
        End If
    End Sub
    Private Sub chkCAOEARequired_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCAOEARequired.CheckStateChanged
        Dirty = True
        DirtyAEO = True
    End Sub
	
    Private Sub chkEmployeePercentage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkEmployeePercentage.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'UPGRADE_WARNING: Couldn't resolve default property of object chkEmployeePercentage(). Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim Index As Short = chkEmployeePercentage.GetIndex(eventSender)
        If Not ValidateControl("chkEmployeePercentage") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
    Private Sub chkEmployerPercentage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkEmployerPercentage.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'UPGRADE_WARNING: Couldn't resolve default property of object chkEmployerPercentage(). Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim Index As Short = chkEmployerPercentage.GetIndex(eventSender)
        If Not ValidateControl("chkEmployerPercentage") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
    Private Sub chkHolidayCredits_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolidayCredits.CheckStateChanged
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="92AFD3B4-0FCC-422B-92A8-FDFDB6BF88AD"'
        Dim lngAnswer As Boolean

        On Error GoTo ERROR_SUB

        ' Unticking disables the holiday controls and forces the percentage to 0.00. This means a
        ' later re-tick starts from zero.
        If chkHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked Then
            lngAnswer = True
            Call EnableHolidayControls(lngAnswer)
        Else
            lngAnswer = False
            Call EnableHolidayControls(lngAnswer)
            txtHolidayGPPer.Text = "0.00"
        End If
        ' The pay-parameter flag is set even during population, unlike most handlers here.
        DirtyPayParam = True

        Exit Sub
ERROR_SUB:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.chkHolidayCredits_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
	
    Private Sub chkReduceHolCredit_Click()
        Dirty = True
    End Sub
	
    Private Sub chkNoPayUntilApril_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNoPayUntilApril.CheckStateChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
        End If
    End Sub
	
    Private Sub chkP6Details_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkP6Details.CheckStateChanged
        If Populated Then
            Dirty = True
        End If
    End Sub
	
    ''' <summary>
    ''' Ticking or unticking the previous student loan box always ticks the current student loan
    ''' deduction.
    ''' </summary>
    Private Sub chkPrevSLoan_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPrevSLoan.CheckStateChanged
        If Populated Then
            chkStudentLoanDeduction.CheckState = System.Windows.Forms.CheckState.Checked
            Dirty = True
            DirtyPrevEmp = True
        End If
    End Sub
	
    Private Sub chkQualifyingDays_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQualifyingDays.CheckStateChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object chkQualifyingDays(). Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim intIndex As Short = chkQualifyingDays.GetIndex(eventSender)

        If Populated Then
            Dirty = True
            DirtyPayParam = True
        End If

    End Sub
	
    Private Sub chkQualifyingDays_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkQualifyingDays.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'UPGRADE_WARNING: Couldn't resolve default property of object chkQualifyingDays(). Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim Index As Short = chkQualifyingDays.GetIndex(eventSender)
        If Not ValidateControl("chkQualifyingDays") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' A salaried change marks both pay parameters and pay rates dirty and unlocks the pay history
    ''' controls for editing.
    ''' </summary>
    Private Sub chkSalaried_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSalaried.CheckStateChanged
        On Error GoTo LocalErr
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
            Call EnablePayHistoryControls(qgFormStateEnum.qgFormStateModification)
        End If
        Exit Sub
LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cmdAddNewAEO_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    Private Sub chkStudentLoanDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkStudentLoanDeduction.CheckStateChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub
	
    Private Sub chkSubcontractor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSubcontractor.CheckStateChanged
        On Error GoTo ERROR_SUB
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="92AFD3B4-0FCC-422B-92A8-FDFDB6BF88AD"'
        Dim blnPopulated As Boolean

        If Populated Then
            Dirty = True
        End If

        ' A subcontractor gets tax code CT and NI letter X, and the NI combo is locked. These
        ' defaults are written whether or not the form is populated.
        If chkSubcontractor.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtTaxCode.Text = "CT"
            cboNICodeLetter.Text = "X - Exempt from National Insurance"
            cboNICodeLetter.Enabled = False
            SetHolidayCreditsorRetentionLabels(False)
            ' The holiday addition and retention deduction are added only when the company
            ' percentage is above zero, and only if each is missing. Re-ticking therefore adds no
            ' duplicates. Unticking does not remove them.
            If gobjGlobalData.CurrentCompany.HolidayGPPer > 0 Then
                If CheckForRetentionAddition = False Then
                    InsertHolidayAddition(True)
                End If
                If CheckForRetentionDeduction = False Then
                    InsertRetentionLabourDeduction()
                End If
            End If
            ' Populated is turned off while the pension fund is cleared, so its change handlers do
            ' not mark the form dirty. The previous value is restored afterwards rather than
            ' forced to True.
            blnPopulated = Populated
            Populated = False
            Call ClearPensionFund(qgPensionFundType.qgAEPension)
            Populated = blnPopulated
        Else
            ' The tax code is rebuilt from the first four characters of the tax year selected on
            ' the main form.
            txtTaxCode.Text = GetTaxCode(LeftString(frmMDI.cboTaxYear.Text, 4))
            ' Unticking always resets the NI letter to A and overwrites any letter set before the
            ' box was ticked.
            cboNICodeLetter.Text = "A - NOT C/out Standard Rate"
            cboNICodeLetter.Enabled = True
            SetHolidayCreditsorRetentionLabels(True)
        End If
        Exit Sub
ERROR_SUB:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.chkSubcontractor_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
	
    ''' <summary>
    ''' The flag is global, so it stays in force for other employees until it is unticked.
    ''' </summary>
    Private Sub chkSuppressErrors_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressErrors.CheckStateChanged
        If chkSuppressErrors.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.SuppressEmployeeErrorMessages = True
        Else
            gobjGlobalData.SuppressEmployeeErrorMessages = False
        End If
    End Sub
	
    Private Sub chkUserDefinedFlag1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUserDefinedFlag1.CheckStateChanged
        Dirty = True
    End Sub
	
    Private Sub chkUserDefinedFlag2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUserDefinedFlag2.CheckStateChanged
        Dirty = True
    End Sub
	
    Private Sub chkUserDefinedFlag3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUserDefinedFlag3.CheckStateChanged
        Dirty = True
    End Sub
	
    Private Sub chkUserDefinedFlag4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUserDefinedFlag4.CheckStateChanged
        Dirty = True
    End Sub
	
    Private Sub chkUserDefinedFlag5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUserDefinedFlag5.CheckStateChanged
        Dirty = True
    End Sub
	
    Private Sub chkWM1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWM1.CheckStateChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
            P45CheckPassed = False
        End If
    End Sub
	
    Private Sub cmdAddBank_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddBank.Click
        On Error GoTo LocalErr
        Dim objFrmBankMaintenance As New frmBankMaintenance
        Dim objBankAccounts As clsBankAccounts
        Dim objBankAccount As clsBankAccount
        Dim colFieldNames As VB.Collection
        Dim colFieldValues As VB.Collection
        Dim colFieldtypes As VB.Collection
        Dim lngFKCompany As Int32
        Dim lngFKEmployee As Int32
        Dim lngPKBankAccount As Int32

        With objFrmBankMaintenance
            .ShowDialog()
        End With

        'UPGRADE_NOTE: Object objFrmBankMaintenance may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objFrmBankMaintenance = Nothing

        ' The bank list is reloaded after the maintenance dialog, because banks may have been
        ' added there.
        If PopulateLUBanks Then
            Call PopulateLUBanksCombo()
        End If

        ' With no bank account held yet, one is selected and kept in mobjBankAccount.
        If mobjBankAccount Is Nothing Then
            'Load the collection of FieldNames
            colFieldNames = New VB.Collection
            colFieldNames.Add("lngPKBankAccount")
            'Load the collection of FieldValues
            colFieldValues = New VB.Collection
            objBankAccount = New clsBankAccount
            colFieldValues.Add(objBankAccount.PKBankAccount)
            'Retrieve the Bank Account for the recordset
            objBankAccounts = New clsBankAccounts
            If gobjVELRERIX.TorteTecSelectEntities("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectCustom, objBankAccounts, colFieldNames, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAscending) Then
                'Identify the Bank Account to be updated
                Call IdentifyBankAccountRecord("", objBankAccounts, lngPKBankAccount)
                'Set the reference to the Bank Account to be updated
                mobjBankAccount = objBankAccounts.Item(1)
            End If
        End If

        ' mobjBankAccount must be set at this point. An error here is handled by LocalErr.
        cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBankSortCode, mobjBankAccount.FKLUBank)

        ' A value of -1 means the account's bank is not in the combo. The name and branch labels
        ' are then left as they were.
        If cboBankSortCode.SelectedIndex <> -1 Then
            Call PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
        End If

        Exit Sub

LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cmdAddBank_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
	
    ''' <summary>
    ''' Tabbing onto the move-next button advances the tab control. mblnDelete suppresses this while
    ''' a delete is in progress.
    ''' </summary>
    Private Sub cmdAdditionMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdditionMoveNext.Enter
        If mblnDelete <> True Then
            tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1
        End If
    End Sub
	
    Private Sub cmdAddNewAEO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewAEO.Click
        On Error GoTo LocalErr
        mblnEmployeeLockedMessage = False

        'Set the modifcationmode to insert
        ModificationModeAEO = qgModificationModeEnum.qgModificationModeInsert
        ' The company's employee recordset is fetched once and reused by later clicks.
        If mrstEmployeesForCompanys Is Nothing Then
            If gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(CInt(mlngPKCompany), gobjGlobalData.CurrentUser.QPayMode, mrstEmployeesForCompanys, VELRERIX.clsQTACBL.qgEmployeesForCompanySelectOptions.qgEmployeesForCompanySelectAll) Then
            End If
        End If

        ' This reads mrstEmployeesForCompanys.RecordCount, so the recordset must already be
        ' loaded. In update mode, with no employees for the company and no orders listed, the form
        ' switches to insert. Every loaded employee object and child collection is then dropped,
        ' so a save starts from a fresh employee.
        If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate And mrstEmployeesForCompanys.RecordCount = 0 And lvwAEO.Items.Count = 0 Then
            'Set the modification mode to insert
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            mobjBankAccount = Nothing
            mobjEmployee = Nothing
            mobjEmployeeBF = Nothing
            mcolEmployeeAdditions.Clear()
            mcolEmployeeBFNIs.Clear()
            mcolEmployeeDeductions.Clear()
            mcolEmployeePensionFunds.Clear()
            mcolTaxCredits.Clear()
            mcolEmployeeAEOs.Clear()
        End If
        ' The order type is cleared before the controls are enabled, so
        ' EnableAEOControlsByOrderType receives empty text.
        cboOrderType.SelectedIndex = -1
        Call ClearEditLineAEO()
        Call EnableAEOControlsByOrderType(cboOrderType.Text, (chkPaymentFinished.CheckState))
        DirtyAEO = True
        Dirty = True
        cboOrderType.Focus()
        Exit Sub
LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cmdAddNewAEO_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    Private Sub cmdAddRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddRate.Click
        Dim objPays As New clsPays
        mblnEmployeeLockedMessage = False
        On Error GoTo ERROR_SUB
        'Set the modifcationmode to insert
        ModificationModePayRate = qgModificationModeEnum.qgModificationModeInsert
        ' Start pay is blanked when there is no employee, when the pay lookup fails, or when the
        ' employee has no pay records yet. Otherwise the existing value is kept.
        If mobjEmployee Is Nothing Then
            txtStartPayWM.Text = ""
        Else
            If gobjVELRERIX.TorteTecSelectPayForEmployee(mobjEmployee.PKEmployee, objPays) Then
                If objPays.Count = 0 Then
                    txtStartPayWM.Text = ""
                End If
            Else
                txtStartPayWM.Text = ""
            End If
        End If
        ' This reads mrstEmployeesForCompanys, which is only loaded in cmdAddNewAEO_Click, so that
        ' must have run first. Unlike the AEO path, this reset also clears pay histories and
        ' re-enables the pay history controls.
        If (ModificationMode = qgModificationModeEnum.qgModificationModeUpdate And mrstEmployeesForCompanys.RecordCount = 0 And lvwAddition.Items.Count = 0) Then
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            mobjBankAccount = Nothing
            mobjEmployee = Nothing
            mobjEmployeeBF = Nothing
            mcolEmployeeAdditions.Clear()
            mcolEmployeeBFNIs.Clear()
            mcolEmployeeDeductions.Clear()
            mcolEmployeePensionFunds.Clear()
            mcolTaxCredits.Clear()
            mcolEmployeeAEOs.Clear()
            mcolPayHistorys.Clear()
            Call EnablePayHistoryControls(qgFormStateEnum.qgFormStateModification)
        End If
        Call ClearEditLinePayRate()
        DirtyPayRate = True
        Dirty = True
        cboPayFrequency.Enabled = True
        cboPayFrequency.Focus()
        Exit Sub
ERROR_SUB:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.cmdAddNewAddition_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    Private Sub cmdAEOMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAEOMoveNext.Enter
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1
    End Sub
	
    Private Sub cmdBankDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBankDetails.Click
        On Error GoTo LocalErr
        Dim objFrmBankDetails As New frmBankDetails
        With objFrmBankDetails
            .ShowDialog()
        End With
        'UPGRADE_NOTE: Object objFrmBankDetails may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objFrmBankDetails = Nothing
        ' Closing the bank details dialog marks deductions as changed, whatever was done in it.
        DirtyDeduction = True
        Exit Sub
LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cmdAddBank_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    Private Sub cmdBFMoveNext_GotFocus()
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1
    End Sub
    Private Sub cmdDeductionMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeductionMoveNext.Enter
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1
    End Sub
	
    ''' <summary>
    ''' Deletes the selected attachment-of-earnings order, or the first row when nothing is
    ''' selected. Deletion is allowed only when no pay rows exist for the order or its payments are
    ''' finished.
    ''' </summary>
    Private Sub cmdDeleteAEO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAEO.Click
        On Error GoTo LocalErr
        Dim lngAnswer As Boolean
        Dim objPayAEOs As clsPayAEOs
        Dim lngPKEmployeeAEO As Integer
        Dim lngPKAEO As Integer
        Dim strMessage As String

        If lvwAEO.Items.Count > 0 Then
            If lvwAEO.SelectedItems.Count > 0 Then
                ' The list view row position plus one is used as the 1-based key into
                ' mcolEmployeeAEOs. This holds only while PopulateAEOListView keeps rows in
                ' collection order. For example, selecting the third row gives Index 2 and removes
                ' item 3.
                lngPKAEO = lvwAEO.SelectedItems.Item(0).Index + 1
                ' The second sub-item's Tag carries the employee AEO primary key. It is -1 for an
                ' order that has not yet been saved.
                lngPKEmployeeAEO = lvwAEO.SelectedItems.Item(0).SubItems(1).Tag

            Else
                lngPKAEO = 1
                lngPKEmployeeAEO = lvwAEO.Items.Item(0).SubItems(1).Tag
            End If

            objPayAEOs = New clsPayAEOs
            lngAnswer = gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "EmployeeAEO", lngPKEmployeeAEO, objPayAEOs, "")

            'Only allow delete if the employee hasn't started the AEO
            'IF lngAnswer = False then it's the first time this employee has been instantiated
            If lngAnswer = False Or mcolEmployeeAEOs.Item(lngPKAEO).PaymentsFinished Then
                'Remove employee AEO from edit collection
                mcolEmployeeAEOs.Remove(lngPKAEO)
                'Remember the employee AEO primary key so that it can be deleted from the database
                If lngPKEmployeeAEO <> -1 Then
                    ' These keys are held in mcolDeletedAEOs and removed from the database
                    ' separately, because the order has already left the edit collection.
                    mcolDeletedAEOs.Add(lngPKEmployeeAEO)
                End If
                'Recreate the listview
                Call PopulateAEOListView()
                'Clear edit fields
                Call ClearEditLineAEO()
                'Populate AEO edit fields with values from current selection
                Call PopulateCurrentAEO()
                ' The edit line now shows an existing order, so no pending AEO edit remains. The
                ' employee as a whole stays dirty.
                DirtyAEO = False
                Call EnableListViewButtons()
                Dirty = True
            Else
                strMessage = "You can not delete an AEO that has started payments."
                Call DisplayWarningMessage(strMessage)
            End If
        End If

        Exit Sub
LocalErr:
        'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If UCase(Err.Source) = "NORSAVEL" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object Err().Source. Click for more: 'ms-help://MS.VSCC.v90/dw_lang/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Err.Source = "frmEmployeeChanges.cmdDeleteAEO_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
End Class
