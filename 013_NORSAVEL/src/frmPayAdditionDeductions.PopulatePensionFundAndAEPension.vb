' Moves pension settings between this form's controls and clsPayPensionFund records in both
' directions, and range-checks percentage entries. PopulatePensionFundCollection reads either the
' AE controls or one of two indexed control slots (0 for the main fund, 1 for the other) into a
' record. PopulatePension and PopulateAEPension do the reverse for a saved record. On both sides a
' ticked percentage box sends the figure to a percent field and zeroes the matching fixed-amount
' field, and an unticked box does the opposite, so reading and writing agree on which field
' carries the value. PopulateAEPension also reads the current pay through the open main form so it
' can scale fixed amounts down for multi-week pay. Each method renames a NORSAVEL error source to
' its own name and re-raises the error to its caller.
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    ' File/Module: frmPayAdditionDeductions.frm
    ' Description: Implements selection and amendment of the PayAdditionDeductions
    '              records.
    '------------------------------------------------------------------------------

    Private Function PopulatePensionFundCollection(ByVal vblnMainPensionFund As Boolean, ByRef robjPayPensionFund As VELRERIX.clsPayPensionFund, ByVal vblnAEPension As Boolean) As Boolean

        '--------------------------------------
        ' Purpose: Populates the PayPension object.
        ' Params: vblnMainPensionFund - Indicates whether processing Main Pension fund  (Boolean, ByVal).
        '         robjPayPensionFund - in which to save data (clsPayPensionFund,
        '           ByRef).
        '         vblnAEPension - Indicates whether processing the AE Pension (Boolean, ByVal).
        ' Returns: True if pension row is populated correctly, else false.
        ' Created: 2006-02-23, 461
        ' Modified: 2006-02-23, Add AE Pension Population
        '---------------------------------------

        Dim intFieldIndex As Integer
        ' Key of the scheme type found by its description. It stays 0 if no row matches, and that
        ' 0 is then written to the record.
        Dim lngPKLUPension As Long

        ' Any failure, including CDbl on non-numeric text or a combo with no selection, jumps to
        ' PROC_ERR, which re-raises the error rather than returning False.
        On Error GoTo PROC_ERR

        ' The result becomes True only when ModificationModePension is insert or update. In any
        ' other mode the non-AE branch below writes nothing and the caller receives False.
        PopulatePensionFundCollection = False

        ' Do the Pension first

        If ModificationModePension = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
            ' Slot 0 of the indexed control arrays holds the main fund and slot 1 holds the other
            ' fund. The update branch below picks the same slots, so insert and update fill the
            ' record identically.
            If vblnMainPensionFund Then
                intFieldIndex = 0
                PopulatePensionFundCollection = True
            Else
                intFieldIndex = 1
                PopulatePensionFundCollection = True
            End If
        Else
            ' Any mode other than insert or update leaves intFieldIndex at 0 and the result False.
            If ModificationModePension = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                If vblnMainPensionFund Then
                    intFieldIndex = 0
                    PopulatePensionFundCollection = True
                Else
                    intFieldIndex = 1
                    PopulatePensionFundCollection = True
                End If
            End If
        End If

        ' The AE branch reads its own single set of controls and does not test the mode result, so
        ' it fills the record whenever it is asked. The returned value still comes from the mode
        ' test above.
        If vblnAEPension Then

            ' Items(-1) raises an error when nothing is selected, so this line needs a chosen
            ' fund. The selected item's late-bound ID becomes the fund key.
            With cboAEFundName.Items(cboAEFundName.SelectedIndex)
                robjPayPensionFund.FKPensionFund = .ID
            End With
            robjPayPensionFund.EmployeeSchemeRef = txtAESchemeReference.Text
            Dim objLUPensionSchemeTypes As New VELRERIX.clsLUPensionSchemeTypes
            ' Loads every scheme type to find the AE one by description. If the select call
            ' returns False, FKLUPensionSchemeType keeps whatever value it already held.
            If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordDetailsProc, objLUPensionSchemeTypes, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) Then
                For Each objLUPensionSchemeType In objLUPensionSchemeTypes.CollectionObj
                    ' Exact, case-sensitive text match. The first matching row wins and the loop
                    ' stops.
                    If objLUPensionSchemeType.Description = "Statutory AE Pension" Then
                        lngPKLUPension = objLUPensionSchemeType.PKLUPensionSchemeType
                        Exit For
                    End If
                Next
                robjPayPensionFund.FKLUPensionSchemeType = lngPKLUPension
            End If
            ' Ticked means the figure is a percentage, so MPEE is zeroed; unticked sends the
            ' figure to MPEE and zeroes EePercent. Empty text counts as 0. For example, ticked
            ' with text 5 gives EePercent 5 and MPEE 0, while unticked with text 12.50 gives MPEE
            ' 12.5 and EePercent 0.
            If chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                If txtAEEmployeeValue.Text = "" Then
                    robjPayPensionFund.EePercent = 0.0
                Else
                    robjPayPensionFund.EePercent = CDbl(txtAEEmployeeValue.Text)
                End If
                robjPayPensionFund.EmployeePercentage = True
                robjPayPensionFund.MPEE = 0.0
            Else
                If txtAEEmployeeValue.Text = "" Then
                    robjPayPensionFund.MPEE = 0.0
                Else
                    robjPayPensionFund.MPEE = CDbl(txtAEEmployeeValue.Text)
                End If
                robjPayPensionFund.EePercent = 0.0
                robjPayPensionFund.EmployeePercentage = False
            End If
            ' CBool maps Unchecked to False and both Checked and Indeterminate to True. This
            ' overwrites the flag set in the branch above, and the flag is set again near the end
            ' of this branch.
            robjPayPensionFund.EmployeePercentage = CBool(chkAEEmployeePercentage.CheckState)

            ' The employer side follows the same rule, pairing the percentage ErPercent with the
            ' fixed amount MPER. Empty text again counts as 0.
            If chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                If txtAEEmployerValue.Text = "" Then
                    robjPayPensionFund.ErPercent = 0.0
                Else
                    robjPayPensionFund.ErPercent = CDbl(txtAEEmployerValue.Text)
                End If
                robjPayPensionFund.MPER = 0.0
                robjPayPensionFund.EmployerPercentage = True
            Else
                If txtAEEmployerValue.Text = "" Then
                    robjPayPensionFund.MPER = 0.0
                Else
                    robjPayPensionFund.MPER = CDbl(txtAEEmployerValue.Text)
                End If
                robjPayPensionFund.ErPercent = 0.0
                robjPayPensionFund.EmployerPercentage = False
            End If

            ' The employee AVC pair works the same way: EEPerAVCValue takes the percentage and
            ' EmpAVCValue the fixed amount, and whichever is not in use is set to 0.
            If chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                If txtEmployeeAVCValue.Text = "" Then
                    robjPayPensionFund.EEPerAVCValue = 0.0
                Else
                    robjPayPensionFund.EEPerAVCValue = CDbl(txtEmployeeAVCValue.Text)
                End If
                robjPayPensionFund.EeAVCPercentage = True
                robjPayPensionFund.EmpAVCValue = 0.0
            Else
                If txtEmployeeAVCValue.Text = "" Then
                    robjPayPensionFund.EmpAVCValue = 0.0
                Else
                    robjPayPensionFund.EmpAVCValue = CDbl(txtEmployeeAVCValue.Text)
                End If
                robjPayPensionFund.EEPerAVCValue = 0.0
                robjPayPensionFund.EeAVCPercentage = False
            End If

            ' These lines run last, so the stored percentage flags are always CBool of the two AE
            ' check states.
            robjPayPensionFund.EmployeePercentage = CBool(chkAEEmployeePercentage.CheckState)
            robjPayPensionFund.EmployerPercentage = CBool(chkAEEmployerPercentage.CheckState)
            ' Marks the record as the AE pension and never as main, which tells it apart from the
            ' slot 0 and slot 1 records.
            robjPayPensionFund.AEPension = True
            robjPayPensionFund.MainPension = False
            ' Salary exchange and the employer NI saving flag are written only in the AE branch.
            ' The non-AE branch leaves them untouched on the record.
            robjPayPensionFund.SalaryExchange = chkSalaryExchange.Checked
            robjPayPensionFund.ERNISavingIncluded = chkERNISavingIncluded.Checked

        Else

            ' Reuses the mode result as a guard, so in any mode other than insert or update the
            ' record is left unchanged and False is returned.
            If PopulatePensionFundCollection Then
                ' Fund and scheme type come from the slot's combos as the selected items' IDs. A
                ' combo with no selection raises an error and reaches PROC_ERR.
                With cboFundName(intFieldIndex).Items(cboFundName(intFieldIndex).SelectedIndex)
                    robjPayPensionFund.FKPensionFund = .ID
                End With
                robjPayPensionFund.EmployeeSchemeRef = txtSchemeReference(intFieldIndex).Text
                With cboSchemeType(intFieldIndex).Items(cboSchemeType(intFieldIndex).SelectedIndex)
                    robjPayPensionFund.FKLUPensionSchemeType = .ID
                End With
                ' Same split between percentage and fixed amount as in the AE branch, applied to
                ' the chosen slot's controls. For example, slot 1 unticked with text 40 gives MPEE
                ' 40 and EePercent 0.
                If chkEmployeePercentage(intFieldIndex).CheckState = System.Windows.Forms.CheckState.Checked Then
                    If txtEmployeeValue(intFieldIndex).Text = "" Then
                        robjPayPensionFund.EePercent = 0.0
                    Else
                        robjPayPensionFund.EePercent = CDbl(txtEmployeeValue(intFieldIndex).Text)
                    End If
                    robjPayPensionFund.EmployeePercentage = True
                    robjPayPensionFund.MPEE = 0.0
                Else
                    If txtEmployeeValue(intFieldIndex).Text = "" Then
                        robjPayPensionFund.MPEE = 0.0
                    Else
                        robjPayPensionFund.MPEE = CDbl(txtEmployeeValue(intFieldIndex).Text)
                    End If
                    robjPayPensionFund.EePercent = 0.0
                    robjPayPensionFund.EmployeePercentage = False
                End If
                ' Overwrites the employee flag from the slot's check state, as the AE branch does.
                robjPayPensionFund.EmployeePercentage = CBool(chkEmployeePercentage(intFieldIndex).CheckState)

                ' Employer values for the slot, split between ErPercent and MPER by the tick, with
                ' empty text stored as 0.
                If chkEmployerPercentage(intFieldIndex).CheckState = System.Windows.Forms.CheckState.Checked Then
                    If txtEmployerValue(intFieldIndex).Text = "" Then
                        robjPayPensionFund.ErPercent = 0.0
                    Else
                        robjPayPensionFund.ErPercent = CDbl(txtEmployerValue(intFieldIndex).Text)
                    End If
                    robjPayPensionFund.MPER = 0.0
                    robjPayPensionFund.EmployerPercentage = True
                Else
                    If txtEmployerValue(intFieldIndex).Text = "" Then
                        robjPayPensionFund.MPER = 0.0
                    Else
                        robjPayPensionFund.MPER = CDbl(txtEmployerValue(intFieldIndex).Text)
                    End If
                    robjPayPensionFund.ErPercent = 0.0
                    robjPayPensionFund.EmployerPercentage = False
                End If
                robjPayPensionFund.EmployerPercentage = CBool(chkEmployerPercentage(intFieldIndex).CheckState)

                ' Limits and the employer NI rebate flag are copied only for the main fund. For
                ' the other fund those fields keep whatever the record already held.
                If vblnMainPensionFund Then
                    robjPayPensionFund.Limits = CBool(chkLimits.CheckState)
                    robjPayPensionFund.EmployerPaysEeNIRebate = CBool(chkErPaysEe.CheckState)
                    robjPayPensionFund.MainPension = True
                Else
                    robjPayPensionFund.MainPension = False
                End If
            End If
        End If
        Exit Function

' Renames a generic NORSAVEL error source to this method's name, then re-raises the same number
' and description so the caller handles the failure.
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulatePensionFundCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns whether the current pay record was found, not whether every field was filled. Errors
    ''' are re-raised rather than turned into False.
    ''' </summary>
    Private Function PopulateAEPension(ByVal vobjPayPensionFund As VELRERIX.clsPayPensionFund) As Boolean
        '------------------------------------------------
        ' Purpose: Populates the fields for the AE Pension when the form is being used to amend. Pension
        '          records.
        ' Params: vobjPayPensionFund - AE Pension record to display (clsPayPensionFund, ByVal).
        ' Returns: True if the pension fields are populated correctly, else false.
        ' Created: 2006-02-23 461
        '----------------------------------------------------
        Const CURRENCY_FORMAT = "################0.00"

        Dim objPay As New VELRERIX.clsPays
        Dim objPensionFund As VELRERIX.clsPensionFund
        Dim frmMain As New frmMain
        Dim blnPayExists As Boolean
        Dim frmcolForm As System.Windows.Forms.FormCollection

        On Error GoTo PROC_ERR

        PopulateAEPension = False

        ' Looks up the already open main form by name. Its Pay key and CalculationMode drive the
        ' scaling below, and if no form of that name is open the following line fails into
        ' PROC_ERR.
        frmcolForm = System.Windows.Forms.Application.OpenForms
        frmMain = frmcolForm("frmMain")

        ' Loads the current pay into objPay. Its first item supplies NoWksPay, the number of weeks
        ' used to scale fixed amounts.
        blnPayExists = gobjVELRERIX.TorteTecSelectEntity("Pay", frmMain.Pay.PKPay, objPay)

        ' The return value is fixed here from the pay lookup, before any control is filled.
        PopulateAEPension = blnPayExists

        ' Retrieve the form title and pension data

        With vobjPayPensionFund

            ' Checks every loaded fund and selects the combo entry whose key matches the record.
            ' If no fund matches, the combo keeps its previous selection.
            For Each objPensionFund In mcolPensionFunds.CollectionObj
                If objPensionFund.PKPensionFund = vobjPayPensionFund.FKPensionFund Then
                    cboAEFundName.SelectedIndex = modGeneric.GetListIndexFromItemDataCbo(cboAEFundName, objPensionFund.PKPensionFund)
                End If
            Next

            txtAESchemeReference.Text = vobjPayPensionFund.EmployeeSchemeRef
            ' A percentage is shown as stored, while a fixed amount may be divided down below. A
            ' zero value shows as CStr(0.0#), without the two decimals that the format string
            ' would give.
            If vobjPayPensionFund.EmployeePercentage Then
                chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked
                If vobjPayPensionFund.EePercent = 0.0 Then
                    txtAEEmployeeValue.Text = CStr(0.0#)
                Else
                    txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.EePercent, mstr_CURRENCY_FORMAT)
                End If
            Else
                chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
                If vobjPayPensionFund.MPEE = 0.0 Then
                    txtAEEmployeeValue.Text = CStr(0.0#)
                Else
                    ' A stored fixed amount becomes a per-period figure only when a pay exists,
                    ' the main form is in load mode and the pay covers more weeks than one period.
                    ' For example, weekly with MPEE 90 and NoWksPay 3 shows 30.00. Without a pay
                    ' record, or outside load mode, the amount is shown as stored.
                    If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
                        ' On the employee fixed-amount path, the weekly branch stamps the record
                        ' with the current pay's key; the other frequencies do not.
                        vobjPayPensionFund.FKPay = frmMain.Pay.PKPay
                        If Not blnPayExists Then
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 1 Then
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE / objPay(1).NoWksPay, mstr_CURRENCY_FORMAT)
                        Else
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Then
                        If Not blnPayExists Then
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 2 Then
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE / (objPay(1).NoWksPay / 2), mstr_CURRENCY_FORMAT)
                        Else
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                        If Not blnPayExists Then
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 4 Then
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE / (objPay(1).NoWksPay / 4), mstr_CURRENCY_FORMAT)
                        Else
                            txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                        End If
                    Else
                        ' Monthly pay 
                        txtAEEmployeeValue.Text = FormatString(vobjPayPensionFund.MPEE, CURRENCY_FORMAT)
                    End If
                End If
            End If

            'Check if pension is a salary exchange or a NICs saving

            If vobjPayPensionFund.SalaryExchange Then
                ' Salary exchange ticks its own box and enables the NI saving box. Without salary
                ' exchange the NI saving box is disabled.
                chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Checked
                chkERNISavingIncluded.Enabled = True
            Else
                chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkERNISavingIncluded.Enabled = False
            End If

            ' The stored NI saving flag is shown even while its box is disabled.
            If vobjPayPensionFund.ERNISavingIncluded Then
                chkERNISavingIncluded.Checked = True
            Else
                chkERNISavingIncluded.Checked = False
            End If


            ' The employer side repeats the employee logic with ErPercent and MPER, including the
            ' zero display and the week-based division.
            If vobjPayPensionFund.EmployerPercentage Then
                chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked
                If vobjPayPensionFund.ErPercent = 0.0 Then
                    txtAEEmployerValue.Text = CStr(0.0#)
                Else
                    txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.ErPercent, mstr_CURRENCY_FORMAT)
                End If
            Else
                chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
                If vobjPayPensionFund.MPER = 0.0 Then
                    txtAEEmployerValue.Text = CStr(0.0#)
                Else
                    ' For example, weekly pay in load mode with MPER 60 and NoWksPay 2 shows
                    ' 30.00. This branch does not set FKPay.
                    If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
                        If Not blnPayExists Then
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 1 Then
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER / objPay(1).NoWksPay, mstr_CURRENCY_FORMAT)
                        Else
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Then
                        If Not blnPayExists Then
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 2 Then
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER / (objPay(1).NoWksPay / 2), mstr_CURRENCY_FORMAT)
                        Else
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                        If Not blnPayExists Then
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 4 Then
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER / (objPay(1).NoWksPay / 4), mstr_CURRENCY_FORMAT)
                        Else
                            txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                        End If
                    Else
                        ' Month
                        txtAEEmployerValue.Text = FormatString(vobjPayPensionFund.MPER, mstr_CURRENCY_FORMAT)
                    End If
                End If
            End If

            ' Employee AVC values follow the same pattern, with EEPerAVCValue as the percentage
            ' and EmpAVCValue as the fixed amount. The weekly branch again sets FKPay on the
            ' record.
            If vobjPayPensionFund.EeAVCPercentage Then
                chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked
                If vobjPayPensionFund.EEPerAVCValue = 0.0 Then
                    txtEmployeeAVCValue.Text = CStr(0.0#)
                Else
                    txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EEPerAVCValue, mstr_CURRENCY_FORMAT)
                End If
            Else
                chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
                If vobjPayPensionFund.EmpAVCValue = 0.0 Then
                    txtEmployeeAVCValue.Text = CStr(0.0#)
                Else
                    ' For example, four-weekly pay in load mode with EmpAVCValue 120 and NoWksPay
                    ' 12 shows 120 / 3 = 40.00.
                    If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
                        vobjPayPensionFund.FKPay = frmMain.Pay.PKPay
                        If Not blnPayExists Then
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 1 Then
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue / objPay(1).NoWksPay, mstr_CURRENCY_FORMAT)
                        Else
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Then
                        If Not blnPayExists Then
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 2 Then
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue / (objPay(1).NoWksPay / 2), mstr_CURRENCY_FORMAT)
                        Else
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                        If Not blnPayExists Then
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                        ElseIf frmMain.CalculationMode = modEnums.qgCalculationModeEnum.qgCalculationModeLoad And objPay(1).NoWksPay > 4 Then
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue / (objPay(1).NoWksPay / 4), mstr_CURRENCY_FORMAT)
                        Else
                            txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                        End If
                    Else
                        ' Monthly pay 
                        txtEmployeeAVCValue.Text = FormatString(vobjPayPensionFund.EmpAVCValue, CURRENCY_FORMAT)
                    End If
                End If
            End If

        End With

        Exit Function

' Renames a NORSAVEL error source and re-raises the error, so callers never see a False result
' from a failure here.
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulatePension"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the main (slot 0) or additional (slot 1) pension controls from a saved pay pension
    ''' record, the reverse of PopulatePensionFundCollection.
    ''' </summary>
    Private Function PopulatePension(ByVal vblnMainPensionFund As Boolean, ByVal vobjPayPensionFund As VELRERIX.clsPayPensionFund) As Boolean

        Dim intFieldIndex As Integer

        On Error GoTo PROC_ERR

        ' Uses the same slot choice as PopulatePensionFundCollection: 0 for the main fund and 1
        ' otherwise.
        If vblnMainPensionFund Then
            intFieldIndex = 0
        Else
            intFieldIndex = 1
        End If

        With vobjPayPensionFund
            ' Combo selections are found from the stored keys through GetListIndexFromItemDataCbo
            ' rather than by list position.
            cboFundName(intFieldIndex).SelectedIndex = modGeneric.GetListIndexFromItemDataCbo(cboFundName(intFieldIndex), .FKPensionFund)
            cboSchemeType(intFieldIndex).SelectedIndex = modGeneric.GetListIndexFromItemDataCbo(cboSchemeType(intFieldIndex), .FKLUPensionSchemeType)
            txtSchemeReference(intFieldIndex).Text = .EmployeeSchemeRef

            ' Unlike the AE display, fixed amounts are shown as stored, with no division by weeks,
            ' and zeros are also passed through the format string.
            If .EmployeePercentage Then
                chkEmployeePercentage(intFieldIndex).CheckState = System.Windows.Forms.CheckState.Checked
                txtEmployeeValue(intFieldIndex).Text = FormatString(.EePercent, mstr_CURRENCY_FORMAT)
            Else
                chkEmployeePercentage(intFieldIndex).CheckState = System.Windows.Forms.CheckState.Unchecked
                txtEmployeeValue(intFieldIndex).Text = FormatString(.MPEE, mstr_CURRENCY_FORMAT)
            End If

            ' The employer flag chooses whether ErPercent or MPER fills the slot's employer box.
            If .EmployerPercentage Then
                chkEmployerPercentage(intFieldIndex).CheckState = System.Windows.Forms.CheckState.Checked
                txtEmployerValue(intFieldIndex).Text = FormatString(.ErPercent, mstr_CURRENCY_FORMAT)
            Else
                chkEmployerPercentage(intFieldIndex).CheckState = System.Windows.Forms.CheckState.Unchecked
                txtEmployerValue(intFieldIndex).Text = FormatString(.MPER, mstr_CURRENCY_FORMAT)
            End If

            ' Limits and the employer NI rebate flag belong to the main fund only.
            If vblnMainPensionFund Then
                If .Limits Then
                    chkLimits.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkLimits.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EmployerPaysEeNIRebate Then
                    chkErPaysEe.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkErPaysEe.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If
        End With

        ' True is set only after every control is filled. Any error re-raises instead of returning
        ' False.
        PopulatePension = True
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulatePension"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' A ticked percentage box on the row limits its value to 0 to 100. Fixed amounts pass.
    ''' </summary>
    Private Function ValidateEeErValue(ByVal vintIndex As Integer) As Boolean

        On Error GoTo PROC_ERR

        ' Starts True and can only turn False, so a failing employee or employer value fails the
        ' whole row.
        ValidateEeErValue = True

        ' Text that IsNumericNet rejects skips the range check and passes here. The bounds are
        ' inclusive: 0 and 100 pass, while 100.5 or -1 fails.
        If chkEmployeePercentage(vintIndex).CheckState = System.Windows.Forms.CheckState.Checked And IsNumericNet(txtEmployeeValue(vintIndex).Text) Then
            If CDbl(txtEmployeeValue(vintIndex).Text) < 0 Or CDbl(txtEmployeeValue(vintIndex).Text) > 100 Then
                DisplayWarningMessage("Percentage must be between 0% and 100%")
                ValidateEeErValue = False
            End If
        End If

        ' The employer value is checked separately, so if both values are out of range the warning
        ' is shown twice.
        If chkEmployerPercentage(vintIndex).CheckState = System.Windows.Forms.CheckState.Checked And IsNumericNet(txtEmployerValue(vintIndex).Text) Then
            If CDbl(txtEmployerValue(vintIndex).Text) < 0 Or CDbl(txtEmployerValue(vintIndex).Text) > 100 Then
                DisplayWarningMessage("Percentage must be between 0% and 100%")
                ValidateEeErValue = False
            End If
        End If

        Exit Function

' Renames a NORSAVEL error source to this method's name and re-raises the error to the caller.
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ValidateEeErValue"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
